Namespace EFATURA
Public Class giris

    ' Each tool returns here with giris.Show() from its ÇIKIŞ button; closing a tool's window brings the menu back too.
    Private Sub Ac(ByVal arac As Form)
        ' The handler is added to whichever instance is passed, so each tool form that is opened
        ' gets its own handler, which raises the menu when that form closes.
        AddHandler arac.FormClosed, Sub() Me.Show()
        ' The tool is shown before the menu hides, so one of the two windows is always visible.
        arac.Show()
        Me.Hide()
    End Sub

    Private Sub PEPSI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PEPSI.Click
        ' Form1 is the My.Forms default instance: after it has been closed and disposed, the next
        ' reference creates a new form, so every click opens a fresh tool.
        Ac(Form1)
    End Sub

    Private Sub MAKBUZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MAKBUZ.Click
        Ac(Form4)
    End Sub

    Private Sub MC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MC.Click
        Ac(MC_ALIS)
    End Sub

    Private Sub MICROS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICROS.Click
        Ac(MICROS_SATIS)
    End Sub

    Private Sub MIKRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIKRO.Click
        Ac(MIKRO_MUHASEBEFIS)
    End Sub

    Private Sub TRENDYOL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TRENDYOL.Click
        ' Inside this class the bare name TRENDYOL means the button, so the form type needs its
        ' full name.
        Ac(Global.EFATURA.TRENDYOL)
    End Sub

End Class
End Namespace
