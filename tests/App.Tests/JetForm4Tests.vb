Imports System.Drawing
Imports System.Drawing.Printing

Public Class JetForm4Tests

    Private Shared Function Read(data As SampleFolder) As Global.EFATURA.Form4
        Dim form As New Global.EFATURA.Form4()
        form.Show()
        JetForm1Tests.Press(form, "OKU")
        Return form
    End Function

    <Fact>
    Public Sub OkuReadsTheReceiptsAndClearsDsoftCari()
        Using data As New SampleFolder()
            Dim form = Read(data)
            Assert.Equal("7", form.BelgeSayısı.Text)
            Assert.Equal({"M0001", "ÖRNEK BAKKAL", "100", ""},
                         {form.liste.Item(1, 0).Value, form.liste.Item(2, 0).Value, form.liste.Item(3, 0).Value.ToString, form.liste.Item(4, 0).Value.ToString})
            Assert.Empty(data.Rows("C:\EFATURA\ECARI.mdb", "SELECT * FROM DSOFT_CARI"))
            form.Close()
        End Using
    End Sub

    ' Four receipts fit a page, 290 hundredths of an inch apart, each headed by its title line;
    ' fewer than four print on one page, with no error and no blank page after it.
    <Theory>
    <InlineData(7, 2)>
    <InlineData(3, 1)>
    Public Sub YazdirPreviewsEveryReceipt(count As Integer, pages As Integer)
        Using data As New SampleFolder()
            Dim form = Read(data)
            Dim table = CType(form.liste.DataSource, DataSet).Tables("sheet1")
            ' The first receipt has no date or name, and the fifth, the first of page two, no date.
            table.Rows(0)("TARIH") = DBNull.Value
            table.Rows(0)("UNVAN") = DBNull.Value
            table.Rows(4)("TARIH") = DBNull.Value
            Do While table.Rows.Count > count
                table.Rows.RemoveAt(count)
            Loop
            form.BelgeSayısı.Text = count
            JetForm1Tests.Press(form, "YAZDIR")
            Dim receipts = 0
            For Each page In data.Pages
                Dim image = CType(page.Image, Bitmap)
                Dim scale = image.Height / page.PhysicalSize.Height
                For slot = 0 To 3
                    Dim inked = False
                    For y = CInt((slot * 290 + 45) * scale) To CInt((slot * 290 + 70) * scale)
                        For x = CInt(500 * scale) To CInt(700 * scale)
                            If image.GetPixel(x, y).GetBrightness() < 0.5 Then inked = True
                        Next
                    Next
                    If inked Then receipts += 1
                Next
            Next
            Assert.Equal({pages, count}, {data.Pages.Length, receipts})
            form.Close()
        End Using
    End Sub

End Class
