' Imports purchase-invoice data in four button steps that a user runs in order. OKU empties the
' staging tables in EFATURA.mdb and the source tables in MC.mdb, appends MC.xml into MC.mdb
' through Access automation, and binds Invoice and InvoiceDetail to the liste and liste2 grids. It
' also writes their row counts into BelgeSayısı and HareketSayısı. KAYDET walks those grids up to
' those counts, writing header rows to DSOFT_SFATURAB and fixed-width line rows to DSOFT_SFATURAH.
' DONUSTUR opens EFATURA.mdb in Access, and AKTAR hands a text file to the Dsoftw program and
' deletes it afterwards; each button greys itself out once its step completes.
Imports System.Data.OleDb

Namespace EFATURA
Public Class MC_ALIS
    Dim ds1 As New DataSet
    Dim ds2 As New DataSet
    Dim ds12 As New DataSet
    Dim ds22 As New DataSet
    Private Sub MC_ALIS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
    ''' <summary>
    ''' Reads one XML import into MC.mdb and shows it; after this the grids hold only that file's
    ''' rows, and they are the only input KAYDET uses.
    ''' </summary>
    Private Sub OKU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKU.Click
        'HAFIZAYI TEMİZLE
        Dim baglanti As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")
        Dim komut As New OleDbCommand
        ' The staging database KAYDET fills and DONUSTUR opens.
        baglanti.Open()
        komut.Connection = baglanti
        komut.CommandText = "DELETE FROM DSOFT_SFATURAB"
        komut.ExecuteNonQuery()
        komut.CommandText = "DELETE FROM DSOFT_SFATURAH"
        komut.ExecuteNonQuery()
        ' SIRALA is emptied only here; KAYDET clears just the two other staging tables.
        komut.CommandText = "DELETE FROM SIRALA"
        komut.ExecuteNonQuery()

        baglanti.Close()
        'HAFIZAYI TEMİZLE

        'BİR MDB DURUMU
        Dim baglanti121 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\MC.mdb")
        Dim komut121 As New OleDbCommand
        baglanti121.Open()
        komut121.Connection = baglanti121
        ' All five MC.mdb tables are emptied before the import, so the append below cannot mix in
        ' rows from an earlier run.
        komut121.CommandText = "DELETE FROM Invoice"
        komut121.ExecuteNonQuery()
        komut121.CommandText = "DELETE FROM InvoiceDetail"
        komut121.ExecuteNonQuery()
        komut121.CommandText = "DELETE FROM StockFiche"
        komut121.ExecuteNonQuery()
        komut121.CommandText = "DELETE FROM StockFicheDetail"
        komut121.ExecuteNonQuery()
        komut121.CommandText = "DELETE FROM TransferDate"
        komut121.ExecuteNonQuery()

        baglanti121.Close()
        MsgBox("Hafıza Temizlendi.")
        'BİR MDB DURUMU
        'MDB dosyalarındaki yeni verileri ekler kaynak ve hedef MDB dosya yollarını yazınız.
        Dim MDB_YOLU As String
        Dim XML_YOLU As String
        Dim access As Object
        MDB_YOLU = "C:\EFATURA\MC.mdb"
        XML_YOLU = "C:\EFATURA\MC\MC.xml"

        ' Late-bound Access automation, so Microsoft Access must be installed; ImportXML with
        ' option 2 appends the XML data into the existing tables, and Quit ends the Access
        ' instance so the file is released before it is read below.
        access = CreateObject("Access.Application")
        access.OpenCurrentDatabase(MDB_YOLU, 2)
        access.ImportXML(XML_YOLU, 2)
        access.CloseCurrentDatabase()
        access.Quit()
        access = Nothing

        'MDB dosyalarındaki yeni verileri ekler kaynak ve hedef MDB dosya yollarını yazınız.


        BelgeSayısı.Text = liste.Rows.Count
        HareketSayısı.Text = liste2.Rows.Count

        OKU.Enabled = False
        OKU.BackColor = Color.Gray

        ' baglanti121 was closed above and is reopened for each fill. KAYDET reads header cells by
        ' position (columns 0, 2, 3, 4, 14), so the Invoice column order matters.
        Dim da As New OleDbDataAdapter("SELECT * FROM Invoice", baglanti121) 'Invoice
        baglanti121.Open()
        Dim dt1 As New DataTable
        da.Fill(dt1)
        liste.DataSource = dt1
        baglanti121.Close()

        ' KAYDET reads detail cells by position (columns 0, 2, 3, 6, 7, 12, 13) from this table.
        Dim da22 As New OleDbDataAdapter("SELECT * FROM InvoiceDetail", baglanti121) 'Details
        baglanti121.Open()
        Dim dt22 As New DataTable
        da22.Fill(dt22)
        liste2.DataSource = dt22
        baglanti121.Close()
        MsgBox(" VERİLERİ OKUMA TAMAMLANDI.")

        ' These are the loop bounds KAYDET converts back to integers.
        BelgeSayısı.Text = liste.Rows.Count
        HareketSayısı.Text = liste2.Rows.Count

        OKU.Enabled = False
        OKU.BackColor = Color.Gray

    End Sub
    ''' <summary>
    ''' Must follow OKU: it reads only the grids and the two count text boxes, whose Text is
    ''' converted implicitly to Integer for the loop bounds.
    ''' </summary>
    Private Sub KAYDET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KAYDET.Click

        ' Same database as in OKU_Click.
        Dim baglanti As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")
        Dim komut As New OleDbCommand
        baglanti.Open()
        komut.Connection = baglanti
        ' A save stopped by a check below leaves its rows; saving again starts from empty tables.
        komut.CommandText = "DELETE FROM DSOFT_SFATURAB"
        komut.ExecuteNonQuery()
        komut.CommandText = "DELETE FROM DSOFT_SFATURAH"
        komut.ExecuteNonQuery()

        '/////////////// FATURA BAŞLIK KAYIT ///////////////
        Dim DS_2 As String
        Dim DS_3 As String

        Dim DS_7 As String
        Dim DS_8 As String
        Dim DS_9 As String
        Dim DS_10 As String
        Dim DS_11 As String
        Dim DS_13 As String
        Dim DS_14 As String
        Dim DS_15 As String
        Dim DS_16 As String
        Dim DS_17 As String
        Dim DS_18 As String
        Dim DS_19 As String
        Dim DS_20 As String
        Dim DS_21 As String
        Dim vnotoplam As String
        Dim toplam As String
        Dim dipToplam As String


        DS_15 = ""
        ' A row whose document number is empty jumps to devam111 and inserts nothing; other
        ' numbers are cut to 16 characters.
        For SATIR As Integer = 0 To BelgeSayısı.Text - 1 'Fatura Başlık Satırları.

            DS_7 = liste.Item(0, SATIR).Value.ToString() ' Belge No
            DS_7 = Mid(DS_7, 1, 16)
            If DS_7 = "" Then
                GoTo devam111
            Else
                DS_10 = liste.Item(2, SATIR).Value ' Fatura Tarihi
                ' Month and day come from characters 5–6 and 7–8 of the date cell's text, so for a
                ' value shaped YYYYMMDD, Ay gets MM and Gün gets DD; any other layout yields wrong
                ' or short parts.
                DS_9 = Mid(DS_10, 5, 2)
                DS_8 = Mid(DS_10, 7, 2)
                DS_11 = liste.Item(3, SATIR).Value.ToString() ' Cari Kodu
                DS_16 = liste.Item(4, SATIR).Value 'Cari Unvani
                DS_16 = Mid(DS_16, 1, 30)
                toplam = liste.Item(14, SATIR).Value.ToString()
                ' Toplam and Yekün always receive "0"; the empty strings below fill the
                ' explanation and discount columns.
                DS_13 = "0"
                DS_14 = "0"
                DS_15 = "0"

                DS_17 = "" 'EK AÇIKLAMALAR
                DS_17 = Mid(DS_17, 1, 60)
                DS_18 = "" 'EK AÇIKLAMALAR DEVAMI
                DS_18 = Mid(DS_18, 1, 60)
                DS_19 = "" 'CARİ BİLGİ
                DS_19 = Mid(DS_19, 1, 100)
                DS_20 = "" 'CARİ BİLGİ DEVAMI
                DS_20 = Mid(DS_20, 1, 100)
                DS_21 = "" 'CARİ BİLGİ DEVAMI
                DS_21 = Mid(DS_21, 1, 100)

                DS_3 = ""
                DS_2 = ""
                vnotoplam = ""


                ' OleDb binds each ? by position, not by name: 17 placeholders serve 20 columns,
                ' with Ünvan3, Ünvan4 and HukukiYapı given as literals. The AddWithValue order
                ' therefore decides every column: DS_16 fills both Ünvan1 and Ünvan2, and toplam,
                ' from grid column 14, fills TcKimlik.
                komut.CommandText = "insert into DSOFT_SFATURAB ([1 Alt İskonto Tipi],[1 Alt İskonto Tutarı],[Bilgi1],[Bilgi2],[Belge No],[Ay],[Gün],[Cari Kodu],[Ünvan1],[Ünvan2],[Ünvan3],[Ünvan4],[TcKimlik],[Toplam],[Yekün],[EkAçıklama1],[EkAçıklama2],[EkAçıklama3],[HukukiYapı],[Boşluk2]) VALUES (" _
                                & "?,?,?,?,?,?,?,?,?,'.','.',?,?,?,?,?,?,?,'G',?)"
                komut.Parameters.Clear()
                komut.Parameters.AddWithValue("?", DS_3)
                komut.Parameters.AddWithValue("?", DS_2)
                komut.Parameters.AddWithValue("?", DS_17)
                komut.Parameters.AddWithValue("?", DS_18)
                komut.Parameters.AddWithValue("?", DS_7)
                komut.Parameters.AddWithValue("?", DS_9)
                komut.Parameters.AddWithValue("?", DS_8)
                komut.Parameters.AddWithValue("?", DS_11)
                komut.Parameters.AddWithValue("?", DS_16)
                komut.Parameters.AddWithValue("?", DS_16)
                komut.Parameters.AddWithValue("?", toplam)
                komut.Parameters.AddWithValue("?", DS_13)
                komut.Parameters.AddWithValue("?", DS_14)
                komut.Parameters.AddWithValue("?", DS_19)
                komut.Parameters.AddWithValue("?", DS_20)
                komut.Parameters.AddWithValue("?", DS_21)
                komut.Parameters.AddWithValue("?", vnotoplam)
                komut.ExecuteNonQuery()
                ' Refresh repaints at once, since the loop keeps the form from painting until the
                ' handler returns.
                ISLEM1.Text = DS_7
                ISLEM1.Refresh()
            End If
devam111:
        Next SATIR


        '/////////////// FATURA BAŞLIK KAYIT ///////////////

        '--------------------- ALIŞ EFATURA ------------------------
        Dim DS8 As String
        Dim DS9 As String
        Dim DS10 As String

        Dim DS11 As String
        Dim DS12 As String
        Dim DS13 As String
        Dim DS14 As String
        Dim DS18 As String
        Dim DS19 As String
        Dim DS20 As String
        Dim tutar As Double
        Dim birimtutar1 As Double

        ' Same empty-number skip as the header loop, here via devam1112.
        For S As Integer = 0 To HareketSayısı.Text - 1 'Fatura Detay Satırları.

            DS8 = liste2.Item(0, S).Value.ToString() 'BELGE NO
            If DS8 = "" Then
                GoTo devam1112
            Else
                'DSOFT_SFATURAH TABLOSU
                DS11 = liste2.Item(6, S).Value.ToString() ' Stok Kodu Datasofttaki
                DS11 = Mid(DS11, 1, 15)
                DS10 = liste2.Item(7, S).Value.ToString() 'STOK ADI

                ' An empty stock code does not stop the save: after the message the line is stored
                ' under "KODSUZ".
                If DS11 = "" Then
                    MsgBox("Stok kodu MC programında yazılmayan ürün bulundu.Kodu tanımlayıp tekrar aktarmanızı öneririz.STOK=" & DS10)
                    DS11 = "KODSUZ"
                End If

                ' Apostrophes become spaces before the name is cut to 50 characters.
                DS10 = DS10.Replace("'", " ")
                DS10 = Mid(DS10, 1, 50)

                DS9 = liste2.Item(2, S).Value.ToString() '/BİRİM
                DS9 = Mid(DS9, 1, 2)

                ' birimtutar1 keeps the quantity as a Double for the line total computed below.
                DS12 = liste2.Item(13, S).Value 'MİKTAR
                birimtutar1 = DS12
                'Miktar Formatlama 0.2 ,120 ,12.32
                Dim sngNumber2 As Single = DS12
                DS12 = sngNumber2.ToString("N4")

                If DS12 >= 0 And DS12 < 1 Then
                    DS12 = "       " & DS12
                End If
                If DS12 >= 1 And DS12 < 10 Then
                    DS12 = "       " & DS12
                End If
                If DS12 >= 10 And DS12 < 100 Then
                    DS12 = "      " & DS12
                End If
                If DS12 >= 100 And DS12 < 1000 Then
                    DS12 = "     " & DS12
                End If
                If DS12 >= 1000 And DS12 < 10000 Then
                    DS12 = "    " & DS12
                End If
                If DS12 >= 10000 And DS12 < 100000 Then
                    DS12 = "   " & DS12
                End If
                ' Drops the grouping separator, which the 1000–99999 ranges count on to land at 13
                ' characters.
                DS12 = DS12.Replace(".", "")

                DS13 = liste2.Item(12, S).Value 'BİRİM TUTAR
                ' Dots become commas before parsing, so a dot-decimal price reads correctly under
                ' a comma-decimal culture; tutar keeps the Double for the total.
                DS13 = DS13.Replace(".", ",")
                tutar = DS13
                ' Price is padded to 19 characters: 5 gives "5,000000" plus 11 spaces, and 1234
                ' gives "1.234,000000" plus 8 spaces, then loses the grouping dot. The final
                ' Replace turns the decimal comma into a dot, ending in "1234.000000".
                Dim sngNumber11 As Single = DS13
                DS13 = sngNumber11.ToString("N6")

                If DS13 >= 0 And DS13 < 1 Then
                    DS13 = "           " & DS13
                End If
                If DS13 >= 1 And DS13 < 10 Then
                    DS13 = "           " & DS13
                End If
                If DS13 >= 10 And DS13 < 100 Then
                    DS13 = "          " & DS13
                End If
                If DS13 >= 100 And DS13 < 1000 Then
                    DS13 = "         " & DS13
                End If
                If DS13 >= 1000 And DS13 < 10000 Then
                    DS13 = "        " & DS13
                End If
                If DS13 >= 10000 And DS13 < 100000 Then
                    DS13 = "       " & DS13
                End If
                DS13 = DS13.Replace(".", "")
                DS13 = DS13.Replace(",", ".")

                ' The line total is price times quantity, rounded through Single to two decimals
                ' and padded to 19 characters. For 12.5 × 3 = 37.5 the result is "37,50" plus 14
                ' spaces, and 1234.5 gives "1.234,50" plus 11 spaces. Unlike quantity and price,
                ' it keeps its separators, and negative totals get no padding.
                dipToplam = tutar * birimtutar1
                Dim sngNumber13 As Single = dipToplam
                dipToplam = sngNumber13.ToString("N2")

                If dipToplam >= 0 And dipToplam < 1 Then
                    dipToplam = "               " & dipToplam
                End If
                If dipToplam >= 1 And dipToplam < 10 Then
                    dipToplam = "               " & dipToplam
                End If
                If dipToplam >= 10 And dipToplam < 100 Then
                    dipToplam = "              " & dipToplam
                End If
                If dipToplam >= 100 And dipToplam < 1000 Then
                    dipToplam = "             " & dipToplam
                End If
                If dipToplam >= 1000 And dipToplam < 10000 Then
                    dipToplam = "           " & dipToplam
                End If
                If dipToplam >= 10000 And dipToplam < 100000 Then
                    dipToplam = "          " & dipToplam
                End If


                ' ".0" is appended, so 18 becomes "18.0", exactly the 4-character limit below; a
                ' value such as "18.5" becomes "18.5.0" and stops the save.
                DS14 = liste2.Item(3, S).Value 'KDV ORANI

                DS14 = DS14 & ".0"
                ' The three discount rates are always zero, formatted with N2, giving "0,00" under
                ' a comma-decimal culture.
                DS18 = "0"
                Dim sngNumber14 As Single = DS18
                DS18 = sngNumber14.ToString("N2")

                DS19 = "0"
                Dim sngNumber15 As Single = DS19
                DS19 = sngNumber15.ToString("N2")

                DS20 = "0"
                Dim sngNumber16 As Single = DS20
                DS20 = sngNumber16.ToString("N2")

                ISLEM1.Text = DS8 'BELGE NO
                ISLEM2.Text = DS11 'STOK KODU
                ' Shows the padded total and its length, the value the first check below tests.
                ISLEM3.Text = dipToplam.Length
                ISLEM4.Text = dipToplam
                ' Any over-long field ends the whole save. Header rows and earlier lines already
                ' inserted stay in the tables until the next save, and KAYDET stays enabled. A
                ' negative total inserts nothing for that line, and the loop continues.
                If dipToplam.Length > 19 Then
                    MsgBox(DS8 & "  " & DS11 & "  işlem yapılamadı.Tutar uzunluğu hatalı")
                    baglanti.Close()
                    Exit Sub

                ElseIf DS13.Length > 19 Then
                    MsgBox(DS8 & "  " & DS11 & "-" & DS13 & "  işlem yapılamadı.Fiyat uzunluğu hatalı(" & DS13.Length & ")")
                    baglanti.Close()
                    Exit Sub

                ElseIf DS14.Length > 4 Then
                    MsgBox(DS8 & "  " & DS11 & "  işlem yapılamadı.Kdv uzunluğu hatalı")
                    baglanti.Close()
                    Exit Sub

                ElseIf DS9.Length > 2 Then
                    MsgBox(DS8 & "  " & DS11 & "  işlem yapılamadı.Birim uzunluğu hatalı")
                    baglanti.Close()
                    Exit Sub

                ElseIf DS12.Length > 13 Then
                    MsgBox(DS8 & "  " & DS11 & "  işlem yapılamadı.Miktar uzunluğu hatalı")
                    baglanti.Close()
                    Exit Sub

                ElseIf dipToplam < 0 Then


                Else
                    ' Eleven positional placeholders, filled in the order of the AddWithValue
                    ' calls below.
                    komut.CommandText = "insert into DSOFT_SFATURAH (BelgeNo,StokKodu,StokAdı,1Birim,Miktar1,Fiyat,Tutar,KdvOranı,1İskontoOranı,2İskontoOranı,3İskontoOranı) VALUES (" _
                                   & "?,?,?,?,?,?,?,?,?,?,?)"
                    komut.Parameters.Clear()
                    komut.Parameters.AddWithValue("?", DS8)
                    komut.Parameters.AddWithValue("?", DS11)
                    komut.Parameters.AddWithValue("?", DS10)
                    komut.Parameters.AddWithValue("?", DS9)
                    komut.Parameters.AddWithValue("?", DS12)
                    komut.Parameters.AddWithValue("?", DS13)
                    komut.Parameters.AddWithValue("?", dipToplam)
                    komut.Parameters.AddWithValue("?", DS14)
                    komut.Parameters.AddWithValue("?", DS18)
                    komut.Parameters.AddWithValue("?", DS19)
                    komut.Parameters.AddWithValue("?", DS20)
                    komut.ExecuteNonQuery()
                End If
            End If
devam1112:
        Next S
        ' Reached only when no length check stopped the save; only then is KAYDET greyed out.
        baglanti.Close()


        MsgBox("Kayıt işlemi yapıldı.")
        KAYDET.Enabled = False
        KAYDET.BackColor = Color.Gray
        '--------------------- ALIŞ EFATURA ------------------------
    End Sub
    ''' <summary>
    ''' Process.Start returns without waiting for Access, and the button is disabled after one
    ''' launch.
    ''' </summary>
    Private Sub DONUSTUR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DONUSTUR.Click
        ' Opens the database that OKU and KAYDET use.
        Process.Start("MSACCESS.EXE", "C:\EFATURA\EFATURA.mdb")
        DONUSTUR.Enabled = False
        DONUSTUR.BackColor = Color.Gray
    End Sub
    Private Sub AKTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AKTAR.Click
        Dim DS As String ' DOSYA YOLU
        Dim SUBEKODU1 As String
        Dim SUBEKODU2 As String
        Dim DOSYA As String
        Dim FILESDATE As String

        '--------------------- ALIŞ EFATURA ------------------------
        DS = "Z:\DSOFT70" 'Datasoftun kurulu olduğu yer.
        SUBEKODU1 = "21"
        SUBEKODU2 = "049" 'Firma Kodu
        FILESDATE = "Z:\DSOFT70\DATATS21"  'Datasoftun kurulu olduğu yer. aktarılacak klasör yolu
        ' The file must exist at the source path. MoveFile does not overwrite, so it throws if a
        ' file with the target name is already there, for example when a previous run stopped
        ' before the delete below.
        My.Computer.FileSystem.MoveFile("C:\EFATURA\FATURA.TXT", DS & "\DATATS" & SUBEKODU1 & "\FTR" & SUBEKODU1 & SUBEKODU2 & ".TXT")

        ' DOSYA is a full command line: Dsoftw under DS, then its arguments, with SUBEKODU1 and
        ' SUBEKODU2 embedded twice and FILESDATE last.
        DOSYA = DS & "\Dsoftw " & DS & "\onln16ft 16" & SUBEKODU1 & SUBEKODU2 & "FE00009999000000009999999" & "9" & "AFTR" & SUBEKODU1 & SUBEKODU2 & ".txt 0000000000000000 ZZZZZZZZZZZZZZZZ " & FILESDATE

        '--------
        If MEVCUTLARIDEGISTIR.Checked = True Then
            DOSYA = DS & "\Dsoftw " & DS & "\onln16ft 16" & SUBEKODU1 & SUBEKODU2 & "FD00009999000000009999999" & "9" & "AFTR" & SUBEKODU1 & SUBEKODU2 & ".txt 0000000000000000 ZZZZZZZZZZZZZZZZ " & FILESDATE

        End If
        ' Shell waits for the program to exit: it reads the file deleted below.
        Shell(DOSYA, AppWinStyle.NormalFocus, True)
        ' Deletes the moved file. If Shell throws, this line is skipped and the file stays at the
        ' target path.
        My.Computer.FileSystem.DeleteFile(DS & "\DATATS" & SUBEKODU1 & "\FTR" & SUBEKODU1 & SUBEKODU2 & ".TXT")

        '--------------------- ALIŞ EFATURA ------------------------

        MsgBox(" Aktarım Tamamlandı.", MsgBoxStyle.Information, "Datasoft'a Aktar")
        AKTAR.Enabled = False
        AKTAR.BackColor = Color.Gray
    End Sub
    ''' <summary>
    ''' Shows the giris form before closing this one.
    ''' </summary>
    Private Sub ÇIKIŞ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÇIKIŞ.Click
        giris.Show()
        Me.Close()
    End Sub
End Class
End Namespace
