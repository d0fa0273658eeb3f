Imports System.Globalization

Public Class GirisTests

    <Fact>
    Public Sub BaslangicTrTRKulturunuWindowsTarihiyleKurar()
        ' Baslat runs the application's Startup handler. The asserts then check its culture: a day
        ' padded to two digits ("04") and a comma read as the decimal mark, so 12.5 comes back.
        Program.Baslat()
        Assert.Equal("tr-TR", CultureInfo.CurrentCulture.Name)
        Assert.Equal("04.03.2021", CStr(#3/4/2021#))
        Assert.Equal(12.5, CDbl("12,50"))
    End Sub

    <Fact>
    Public Sub AracAcilincaGirisGizlenirCikistaGeriGelir()
        Dim g = Global.My.MyProject.Forms.giris
        g.Show()
        g.MC.PerformClick()
        Dim arac = Global.My.MyProject.Forms.MC_ALIS
        Assert.False(g.Visible)
        Assert.True(arac.Visible)
        CType(arac.Controls.Find("ÇIKIŞ", True)(0), Button).PerformClick()
        Assert.True(g.Visible)
        ' ÇIKIŞ closes and disposes the tool, and the menu shows again.
        Assert.True(arac.IsDisposed)
        g.Close()
    End Sub

End Class
