' Reads receipt rows from a fixed Excel sheet into a grid and prints them as collection receipts,
' four to a page. Clicking OKU first empties the DSOFT_CARI table in an Access database, then
' fills ds1 from the sheet and binds it to the grid liste, storing the row count as text in
' BelgeSayısı. YAZDIR opens a printer dialog and then a maximized preview, which raises PrintPage
' once per page. PrintPage reads cells from liste by column index and keeps its page number in a
' Static counter that must return to 1 when each job ends.
Imports System.Data
Imports System.Data.OleDb
Namespace EFATURA
Public Class Form4
    ''' <summary>
    ''' ds1 holds the sheet rows under the table name sheet1 and is the grid's data source, so it
    ''' lives as long as the form does.
    ''' </summary>
    Dim ds1 As New DataSet
    Dim ds2 As New DataSet
    Dim ds12 As New DataSet
    Dim ds22 As New DataSet
    Private Sub OKU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKU.Click
        ' Jet 4.0 connection to the Access file; it is opened only long enough to run the delete
        ' below.
        Dim baglanti As OleDbConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\ECARI.mdb")
        Dim komut As OleDbCommand = New OleDb.OleDbCommand

        ' This step sits outside the Try, so a failure to open or delete leaves the handler before
        ' the sheet is read.
        baglanti.Open()
        komut.Connection = baglanti
        ' The delete has no WHERE, so every row of DSOFT_CARI goes, and it runs even if the
        ' spreadsheet read below then fails.
        komut.CommandText = "DELETE FROM DSOFT_CARI"
        komut.ExecuteNonQuery()
        baglanti.Close()
        '/////////////////////////////////////////////////////////////////////////////////
        'db tablosundan kayıt silmek
        '/////////////////////////////////////////////////////////////////////////////////
        Dim ExcelDosyaAdres As String = "C:\EFATURA\MAKBUZ\MAKBUZ.xls"

        ' Excel 8.0 makes Jet read the file as an .xls workbook; with the default header setting
        ' the first sheet row supplies the column names used in the SELECT.
        Dim baglantimetni As String = _
            "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "Data Source=" & ExcelDosyaAdres & _
            ";Extended Properties=Excel 8.0;"

        Dim ExcelConnection = New OleDbConnection(baglantimetni)

        Dim da As New OleDbDataAdapter
        Dim Ecommand As New OleDbCommand

        Ecommand.Connection = ExcelConnection

        ' The aliases fix the grid column order PrintPage relies on: index 0 TARIH, 1 MAKBUZNO, 2
        ' UNVAN, 3 NAKIT, 4 KK. Rows with an empty invoice number are dropped here, so a gap in
        ' the sheet does not become a receipt.
        Ecommand.CommandText = "SELECT [Tarih] AS TARIH,[Fatura No] AS MAKBUZNO,[Müşteri Adı] AS UNVAN,[NAKİT] AS NAKIT,[KK] AS KK FROM [Sayfa1$] where ([Fatura No] is not null)"

        da.SelectCommand = Ecommand
        Try
            ' Fill opens and closes ExcelConnection by itself, so no explicit Open or Close is
            ' needed.
            da.Fill(ds1, "sheet1")
            liste.DataSource = ds1
            liste.DataMember = "sheet1"
        Catch ex As Exception
            MessageBox.Show("Dosya Okunamadı, Dosyanın ismini ve sayfa ismini yanlış yazmış olabilirsiniz.")
        End Try

        ' The count is kept as text, and PrintPage converts it back to a number wherever it
        ' compares or computes with it. It is set even when the read fails, in which case printing
        ' draws nothing.
        BelgeSayısı.Text = liste.Rows.Count
        ' Disabling the button keeps ds1 from being filled a second time during the form's life.
        OKU.Enabled = False
    End Sub
    Private Sub ÇIKIŞ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÇIKIŞ.Click
        ' Shows the giris form before this one closes.
        giris.Show()
        Me.Close()
    End Sub
    Private Sub YAZDIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YAZDIR.Click
        PrintPreviewDialog1.Document = PrintDocument1
        ' The dialog gets the document's own PrinterSettings object, so the printer chosen here is
        ' the one the preview and print use.
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        ' Cancelling the dialog skips the preview, and no PrintPage event is raised.
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim sutun As Integer
        ' Font family name shared by every string drawn on the receipt.
        Dim metin As String = "Lucida Console"


        ' Static keeps Sayfa across PrintPage calls and across print jobs. Every path that ends a
        ' job sets it back to 1; otherwise a later preview, or printing from the preview window,
        ' would start on the wrong page.
        Static Sayfa As Integer = 1

        Dim satir As Integer

        Dim Evvel As Integer
        Dim HangiSayfa As Integer

        If Sayfa = 1 Then

            sutun = 0

            ' Page one draws grid rows 0 to 3, or as many as there are, one receipt every 290
            ' units down (offsets 0, 290, 580, 870, in hundredths of an inch).
            For satir = 0 To Math.Min(3, BelgeSayısı.Text - 1)
                ' A blank date or name prints as 0, as on the later pages.
                Dim tarih As String = If(liste.Item(0, satir).Value.ToString = "", 0, liste.Item(0, satir).Value)
                Dim Mak As String = liste.Item(1, satir).Value
                Dim ünv As String = If(liste.Item(2, satir).Value.ToString = "", 0, liste.Item(2, satir).Value)
                Dim Nakit As Double
                Dim KrediKarti As Double


                Dim KrediKartiMetni As String
                Dim NakitMetni As String
                If liste.Item(3, satir).Value.ToString = "" Then
                    Nakit = 0
                Else
                    ' The cell value is converted to Double, so a cell holding text that is not a
                    ' number fails here.
                    Nakit = liste.Item(3, satir).Value
                End If

                ' Two decimals, with the current culture's separators.
                NakitMetni = Nakit.ToString("N2")

                If liste.Item(4, satir).Value.ToString = "" Then
                    KrediKarti = 0
                Else
                    KrediKarti = liste.Item(4, satir).Value
                End If

                KrediKartiMetni = KrediKarti.ToString("N2")

                ' Each receipt is the same block of strings, offset down by sutun; the dashed line
                ' at 285 separates it from the next block at 290.
                e.Graphics.DrawString("TAHSİLAT MAKBUZU", New Font(metin, 20, FontStyle.Regular), New SolidBrush(Color.Black), 500, 45 + sutun)
                e.Graphics.DrawString("MIBELIO ŞİRKETİ - ALİ ÖRNEK", New Font(metin, 12, FontStyle.Bold), New SolidBrush(Color.Black), 50, 25 + sutun)
                e.Graphics.DrawString("ÖRNEK CADDESİ DEMO İŞ MERK.", New Font(metin, 8, FontStyle.Regular), New SolidBrush(Color.Black), 50, 50 + sutun)
                e.Graphics.DrawString("A BLOK NO:1 MERKEZ/ŞEHİR", New Font(metin, 8, FontStyle.Regular), New SolidBrush(Color.Black), 50, 65 + sutun)
                e.Graphics.DrawString("TEL : 0000 000 00 00", New Font(metin, 8, FontStyle.Regular), New SolidBrush(Color.Black), 50, 80 + sutun)
                e.Graphics.DrawString("ABC VERGİDAİRESİ V.NO:1234567890", New Font(metin, 8, FontStyle.Regular), New SolidBrush(Color.Black), 50, 95 + sutun)
                e.Graphics.DrawString("Mak.No" + " = " + Mak, New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 550, 90 + sutun)
                e.Graphics.DrawString("Tarih " + " = " + tarih, New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 550, 110 + sutun)
                e.Graphics.DrawString("Sayın ; " + ünv, New Font(metin, 12, FontStyle.Bold), New SolidBrush(Color.Black), 80, 130 + sutun)

                e.Graphics.DrawString("Nakit Tutar" + "       = ", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 180 + sutun)
                e.Graphics.DrawString(NakitMetni + " TL.", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 250, 180 + sutun)
                e.Graphics.DrawString("K.Kartı Tutar" + "     = ", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 200 + sutun)
                e.Graphics.DrawString(KrediKartiMetni + " TL.", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 250, 200 + sutun)
                e.Graphics.DrawString("Toplam Tutar" + "      = ", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 220 + sutun)
                ' The total is the Double sum turned to text by default conversion, not N2, so
                ' 12.5 cash and 3 card print as 15.5 (culture separator) rather than with two
                ' fixed decimals.
                e.Graphics.DrawString(Nakit + KrediKarti & " TL.", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 250, 220 + sutun)
                e.Graphics.DrawString("Yalnız ; yazı ile toplam yazacak", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 240 + sutun)
                e.Graphics.DrawString("Hesabınıza ALACAK Kaydedilmiştir.", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 260 + sutun)
                e.Graphics.DrawString("Tahsil Eden", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 550, 180 + sutun)
                e.Graphics.DrawString("-------------------------------------------------------------------------------------------------------", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 285 + sutun)
                ' Four blocks of 290 use 1160 units of the page.
                sutun = sutun + 290
            Next
            sutun = 0
            ' Further pages hold the rows after the fourth; with four or fewer the job ends here.
            e.HasMorePages = BelgeSayısı.Text > 4
            ' Worked case with 10 rows: page one draws rows 0 to 3, 10 > 4 sets HasMorePages, and
            ' Sayfa becomes 2.
            Sayfa = If(e.HasMorePages, Sayfa + 1, 1)
            Exit Sub
        Else
            ' If a second page is requested while fewer than four rows exist, the job ends and the
            ' counter resets.
            If Sayfa = 2 And BelgeSayısı.Text < 4 Then
                Sayfa = 1
                e.HasMorePages = False
                Exit Sub
            End If

            ' Integer assignment rounds the division to nearest, ties to even: 10 / 4 = 2.5 gives
            ' 2, and 6 / 4 = 1.5 gives 2. The result is never below the number of extra pages
            ' needed, and a page with no rows is ended by the check below.
            Dim EkSayfaSayisi As Integer = BelgeSayısı.Text / 4
            Dim kactane As Integer
            For kactane = 1 To EkSayfaSayisi
                ' Only the loop pass whose page number matches Sayfa draws anything; the others
                ' are skipped.
                If Sayfa = 1 + kactane Then
                    Dim satır As Integer
                    HangiSayfa = 0
                    ' Page Sayfa = 1 + kactane draws rows kactane*4 through kactane*4+3 inclusive,
                    ' four receipts like page one. For kactane 1 that is rows 4 to 7.
                    Evvel = kactane * 4
                    ' With 10 rows, page three has kactane 2, Evvel 8 and Sonra 11, which the next
                    ' line clamps to 9, so rows 8 and 9 print.
                    Dim Sonra As Integer = Evvel + 3
                    ' A last page that is not full draws the rows left; a page with no row left ends
                    ' the job without drawing.
                    If Sonra >= BelgeSayısı.Text Then Sonra = BelgeSayısı.Text - 1
                    If Evvel >= BelgeSayısı.Text Then
                        Sayfa = 1
                        e.HasMorePages = False
                        Exit Sub
                    End If
                    For satır = Evvel To Sonra


                        Dim tarih As String
                        Dim Mak As String
                        Dim ünv As String

                        Dim KrediKartiMetni As String
                        Dim NakitMetni As String


                        If liste.Item(0, satır).Value.ToString = "" Then
                            tarih = 0
                        Else
                            tarih = liste.Item(0, satır).Value
                        End If

                        If liste.Item(1, satır).Value.ToString = "" Then
                            Mak = 0
                        Else
                            Mak = liste.Item(1, satır).Value
                        End If

                        If liste.Item(2, satır).Value.ToString = "" Then
                            ünv = 0
                        Else
                            ünv = liste.Item(2, satır).Value
                        End If


                        Dim Nakit As Double
                        If liste.Item(3, satır).Value.ToString = "" Then
                            Nakit = 0
                        Else
                            Nakit = liste.Item(3, satır).Value
                        End If

                        NakitMetni = Nakit.ToString("N2")

                        Dim KrediKarti As Double

                        If liste.Item(4, satır).Value.ToString = "" Then
                            KrediKarti = 0
                        Else
                            KrediKarti = liste.Item(4, satır).Value
                        End If

                        KrediKartiMetni = KrediKarti.ToString("N2")




                        e.Graphics.DrawString("TAHSİLAT MAKBUZU", New Font(metin, 20, FontStyle.Regular), New SolidBrush(Color.Black), 500, 45 + HangiSayfa)
                        e.Graphics.DrawString("MIBELIO ŞİRKETİ - ALİ ÖRNEK", New Font(metin, 12, FontStyle.Bold), New SolidBrush(Color.Black), 50, 25 + HangiSayfa)
                        e.Graphics.DrawString("ÖRNEK CADDESİ DEMO İŞ MERK.", New Font(metin, 8, FontStyle.Regular), New SolidBrush(Color.Black), 50, 50 + HangiSayfa)
                        e.Graphics.DrawString("A BLOK NO:1 MERKEZ/ŞEHİR", New Font(metin, 8, FontStyle.Regular), New SolidBrush(Color.Black), 50, 65 + HangiSayfa)
                        e.Graphics.DrawString("TEL : 0000 000 00 00", New Font(metin, 8, FontStyle.Regular), New SolidBrush(Color.Black), 50, 80 + HangiSayfa)
                        e.Graphics.DrawString("ABC VERGİDAİRESİ V.NO:1234567890", New Font(metin, 8, FontStyle.Regular), New SolidBrush(Color.Black), 50, 95 + HangiSayfa)
                        e.Graphics.DrawString("Mak.No" + " = " + Mak, New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 550, 90 + HangiSayfa)
                        e.Graphics.DrawString("Tarih " + " = " + tarih, New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 550, 110 + HangiSayfa)
                        e.Graphics.DrawString("Sayın ; " + ünv, New Font(metin, 12, FontStyle.Bold), New SolidBrush(Color.Black), 80, 130 + HangiSayfa)

                        e.Graphics.DrawString("Nakit Tutar" + "       = ", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 180 + HangiSayfa)
                        e.Graphics.DrawString(NakitMetni + " TL.", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 250, 180 + HangiSayfa)
                        e.Graphics.DrawString("K.Kartı Tutar" + "     = ", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 200 + HangiSayfa)
                        e.Graphics.DrawString(KrediKartiMetni + " TL.", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 250, 200 + HangiSayfa)
                        e.Graphics.DrawString("Toplam Tutar" + "      = ", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 220 + HangiSayfa)
                        e.Graphics.DrawString(Nakit + KrediKarti & " TL.", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 250, 220 + HangiSayfa)
                        e.Graphics.DrawString("Yalnız ; yazı ile toplam yazacak", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 240 + HangiSayfa)
                        e.Graphics.DrawString("Hesabınıza ALACAK Kaydedilmiştir.", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 260 + HangiSayfa)
                        e.Graphics.DrawString("Tahsil Eden", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 550, 180 + HangiSayfa)
                        e.Graphics.DrawString("-------------------------------------------------------------------------------------------------------", New Font(metin, 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 285 + HangiSayfa)
                        HangiSayfa = HangiSayfa + 290 ' HangiSayfa gerekirse sifirlamak icin bu for la birlikte kullanilir. Sfirlamanın Erken yapılması sorun yaratır.

                    Next
                    HangiSayfa = 0
                    ' The page holding the last row ends the job, with no blank page after it.
                    e.HasMorePages = Sonra + 1 < BelgeSayısı.Text
                    Sayfa = If(e.HasMorePages, Sayfa + 1, 1)
                    Exit Sub
                End If
            Next
            ' Reached when no kactane matches Sayfa; the job ends and the counter resets so the
            ' next job starts on page one.
            Sayfa = 1
            e.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' Load does no work; the grid stays empty until OKU is clicked.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
End Namespace
