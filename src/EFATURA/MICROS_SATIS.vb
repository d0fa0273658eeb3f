' Moves sales invoices from an XML export into an Access staging database, then hands a text file
' to an external importer. OKU empties both Access databases and imports the XML into Micros.mdb
' through Access automation. It then binds the Invoice and InvoiceDetail tables to the liste and
' liste2 grids and records their row counts. KAYDET reads those grids by column position and
' writes header rows to DSOFT_SFATURAB and line rows to DSOFT_SFATURAH in EFATURA_SATIS.mdb.
' DONUSTUR opens that database in Access, and AKTAR moves C:\EFATURA\FATURA.TXT into the
' importer's data folder and runs the importer. Each button greys itself after a successful run,
' so the order is read, save, convert, transfer.
Imports System.Data.OleDb

Namespace EFATURA
Public Class MICROS_SATIS

    Dim ds1 As New DataSet
    Dim ds2 As New DataSet
    Dim ds12 As New DataSet
    Dim ds22 As New DataSet

    Private Sub MICROS_SATIS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Clears both databases before importing, so the grids show only rows from the current XML
    ''' file.
    ''' </summary>
    Private Sub OKU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKU.Click
        Dim cn As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim cn1 As OleDb.OleDbConnection
        Dim cmd1 As OleDb.OleDbCommand
        cn = New OleDb.OleDbConnection
        cmd = New OleDb.OleDbCommand
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA_SATIS.mdb"
        cn.Open()
        cmd.Connection = cn

        cmd.CommandText = "DELETE FROM DSOFT_SFATURAB"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "DELETE FROM DSOFT_SFATURAH"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "DELETE FROM SIRALA"
        cmd.ExecuteNonQuery()
        cn.Close()

        cn1 = New OleDb.OleDbConnection
        cmd1 = New OleDb.OleDbCommand
        cn1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\Micros.mdb"
        cn1.Open()
        cmd1.Connection = cn1

        ' ImportXML below uses option 2, which appends data into existing tables, so these tables
        ' are emptied first to keep the last run's rows out.
        cmd1.CommandText = "DELETE FROM Invoice"
        cmd1.ExecuteNonQuery()
        cmd1.CommandText = "DELETE FROM InvoiceDetail"
        cmd1.ExecuteNonQuery()
        cmd1.CommandText = "DELETE FROM SafeFiche"
        cmd1.ExecuteNonQuery()
        cmd1.CommandText = "DELETE FROM BankFiche"
        cmd1.ExecuteNonQuery()
        cmd1.CommandText = "DELETE FROM BankFicheDetail"
        cmd1.ExecuteNonQuery()
        cmd1.CommandText = "DELETE FROM CariDekont"
        cmd1.ExecuteNonQuery()
        cmd1.CommandText = "DELETE FROM CariDekontDetail"
        cmd1.ExecuteNonQuery()
        cmd1.CommandText = "DELETE FROM TransferDate"
        cmd1.ExecuteNonQuery()
        cn1.Close()
        MsgBox("Hafıza Temizlendi.")

        Dim anaYol$ = "C:\EFATURA\Micros.mdb"
        Dim xmlYolu$ = "C:\EFATURA\MC\Micros.xml"
        ' CreateObject starts an Access instance through COM, and the calls on anaErisim are late
        ' bound, so they are resolved only at run time.
        Dim anaErisim As Object = CreateObject("Access.Application")
        anaErisim.OpenCurrentDatabase(anaYol, 2) 'Verilen yolu aç
        anaErisim.ImportXML(xmlYolu, 2)


        'Calling the CloseCurrentDataBase function of the Access 
        anaErisim.CloseCurrentDatabase()

        'Calling the Quit procedure
        anaErisim.Quit()
        anaErisim = Nothing
        ' These counts are set again below, after the grids are bound. KAYDET uses those later
        ' values as its loop bounds.
        BelgeSayısı.Text = liste.Rows.Count
        HareketSayısı.Text = liste2.Rows.Count
        OKU.Enabled = False
        OKU.BackColor = Color.Gray

        ' The grids take the tables' column order, and KAYDET reads cells by that column index, so
        ' a change in the XML's column order changes what is saved.
        Dim db As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM Invoice", cn1)

        cn1.Open()
        Dim dt As New DataTable
        db.Fill(dt)
        liste.DataSource = dt
        cn1.Close()

        Dim db2 As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM InvoiceDetail", cn1)
        cn1.Open()
        Dim dt2 As New DataTable
        db2.Fill(dt2)
        liste2.DataSource = dt2
        cn1.Close()

        MsgBox(" VERİLERİ OKUMA TAMAMLANDI.")


        BelgeSayısı.Text = liste.Rows.Count
        HareketSayısı.Text = liste2.Rows.Count
        OKU.Enabled = False
        OKU.BackColor = Color.Gray
    End Sub

    ''' <summary>
    ''' OleDb binds "?" placeholders by position, not by name, so the values must be passed in the
    ''' same order as the placeholders in the SQL. A Nothing value is sent as an empty string.
    ''' </summary>
    Private Shared Sub ParametreleriEkle(ByVal cmd As OleDb.OleDbCommand, ByVal ParamArray degerler() As String)
        cmd.Parameters.Clear()
        For Each deger As String In degerler
            cmd.Parameters.AddWithValue("?", If(deger, ""))
        Next
    End Sub

    ''' <summary>
    ''' Needs OKU to have filled the grids and the count labels first. The label text is converted
    ''' to a number here, so non-numeric text throws before any row is written.
    ''' </summary>
    Private Sub KAYDET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KAYDET.Click
        Dim cn As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        cn = New OleDb.OleDbConnection
        cmd = New OleDb.OleDbCommand
        cn.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA_SATIS.mdb")
        cn.Open()
        cmd.Connection = cn
        ' A save stopped by a check below leaves its rows; saving again starts from empty tables.
        cmd.CommandText = "DELETE FROM DSOFT_SFATURAB"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "DELETE FROM DSOFT_SFATURAH"
        cmd.ExecuteNonQuery()
        ' Rows are indexed from 0, so a count of 5 gives rows 0 to 4.
        Dim SatirSayisi As Integer = BelgeSayısı.Text - 1
        Dim SatirSayisi2 As Integer = HareketSayısı.Text - 1

        Dim Satirno%
        Dim det1$
        Dim det2$
        Dim det3$
        Dim det4$
        Dim det5$
        Dim det6$
        Dim det7$
        Dim det8$
        Dim det9$
        Dim det10$
        Dim det11$
        Dim det12$
        Dim det13$
        Dim det14$
        Dim Faturano$
        Dim Cariadi$
        Dim Bilgi1$
        Dim Bilgi2$
        Dim Tutar$

        Dim Faturahesap$

        Faturahesap = ""
        For Satirno = 0 To SatirSayisi
            ' Header columns are read by index: 0 is the invoice number, cut to 16 characters; 2
            ' is the date text; 3 is the account; 4 is the name; 14 is the value for TcKimlik. A
            ' row with an empty number is skipped.
            Faturano = liste.Item(0, Satirno).Value.ToString()
            Faturano = Mid(Faturano, 1, 16)
            If Faturano = "" Then Continue For
            det11 = liste.Item(2, Satirno).Value
            ' Mid is 1-based, so from "20210315" characters 5–6 give "03" for Ay and characters
            ' 7–8 give "15" for Gün.
            det8 = Mid(det11, 5, 2)
            det9 = Mid(det11, 7, 2)
            Cariadi = liste.Item(3, Satirno).Value.ToString()
            ' An empty account falls back to the fixed code "120 0 000".
            If Cariadi = "" Then
                Cariadi = "120 0 000"
            End If
            det12 = liste.Item(4, Satirno).Value
            det12 = Mid(det12, 1, 30)
            det14 = liste.Item(14, Satirno).Value.ToString()
            det10 = "0"
            det13 = "0"
            det7 = "0"
            Bilgi1 = ""
            Bilgi1 = Mid(Bilgi1, 1, 60)
            Bilgi2 = ""
            Bilgi2 = Mid(Bilgi2, 1, 60)
            det1 = ""
            det1 = Mid(det1, 1, 100)
            det2 = ""
            det2 = Mid(det2, 1, 100)
            det3 = ""
            det3 = Mid(det3, 1, 100)
            det6 = ""
            det5 = ""
            det4 = ""
            ' The SQL lists 20 columns but has 17 placeholders: Ünvan2 and Ünvan3 get a literal
            ' '.' and HukukiYapı gets 'G'. The name goes to both Ünvan1 and Ünvan4, and Toplam and
            ' Yekün get "0".
            cmd.CommandText = "insert into DSOFT_SFATURAB ([1 Alt İskonto Tipi],[1 Alt İskonto Tutarı],[Bilgi1],[Bilgi2],[Belge No],[Ay],[Gün],[Cari Kodu],[Ünvan1],[Ünvan2],[Ünvan3],[Ünvan4],[TcKimlik],[Toplam],[Yekün],[EkAçıklama1],[EkAçıklama2],[EkAçıklama3],[HukukiYapı],[Boşluk2]) VALUES (?,?,?,?,?,?,?,?,?,'.','.',?,?,?,?,?,?,?,'G',?)"
            ParametreleriEkle(cmd, det6, det5, Bilgi1, Bilgi2, Faturano, det8, det9, Cariadi, det12, det12, det14, det10, det13, det1, det2, det3, det4)

            cmd.ExecuteNonQuery()
            ' Refresh repaints the label at once, because the loop runs on the UI thread without
            ' yielding.
            ISLEM1.Text = Faturano
            ISLEM1.Refresh()
        Next Satirno
        ' Line columns are read by index: 0 is the invoice number, 10 the stock code, 11 the stock
        ' name, 2 the unit, 17 the quantity, 16 the price and 3 the VAT rate.
        For Satirno = 0 To SatirSayisi2
            Faturano = liste2.Item(0, Satirno).Value.ToString()
            If Faturano = "" Then Continue For
            det11 = liste2.Item(10, Satirno).Value.ToString()
            det11 = Mid(det11, 1, 15)

            det10 = liste2.Item(11, Satirno).Value.ToString()

            ' An empty stock code shows a message naming the item and is saved as "KODSUZ" rather
            ' than stopping the run.
            If det11 = "" Then
                MsgBox("Stok kodu Micros programında yazılmayan ürün bulundu.Kodu tanımlayıp tekrar aktarmanızı öneririz.STOK=" & det10)
                det11 = "KODSUZ"
            End If
            ' Apostrophes become spaces, and the name is cut to 50 characters.
            det10 = det10.Replace("'", " ")
            det10 = Mid(det10, 1, 50)
            det13 = liste2.Item(2, Satirno).Value.ToString()
            det13 = Mid(det13, 1, 2)

            det14 = liste2.Item(17, Satirno).Value
            Dim miktar As Double
            miktar = det14

            Dim Single_deger As Single
            Single_deger = det14

            ' N4 uses the current culture's separators, and each comparison converts the string
            ' back to a number to pick the padding. With "." for grouping and "," for decimals,
            ' 1234.5 gives "1.234,5000", then gets 4 spaces, then loses the ".", giving "
            ' 1234,5000". That is 13 characters, the limit checked below. Values of 100000 or more
            ' get no padding.
            det14 = Single_deger.ToString("N4")


            If det14 >= 0 And det14 < 1 Then det14 = "       " & det14
            If det14 >= 1 And det14 < 10 Then det14 = "       " & det14
            If det14 >= 10 And det14 < 100 Then det14 = "      " & det14
            If det14 >= 100 And det14 < 1000 Then det14 = "     " & det14
            If det14 >= 1000 And det14 < 10000 Then det14 = "    " & det14
            If det14 >= 10000 And det14 < 100000 Then det14 = "   " & det14
            det14 = det14.Replace(".", "")

            det9 = liste2.Item(16, Satirno).Value
            ' The "." becomes "," before conversion, so a price text of "12.5" reads as 12,5 under
            ' a ","-decimal culture.
            det9 = det9.Replace(".", ",")
            Dim fiyat As Double
            fiyat = det9

            Dim Single_deger2 As Single
            Single_deger2 = det9

            det9 = Single_deger2.ToString("N6")

            If det9 >= 0 And det9 < 1 Then det9 = "           " & det9
            If det9 >= 1 And det9 < 10 Then det9 = "           " & det9
            If det9 >= 10 And det9 < 100 Then det9 = "          " & det9
            If det9 >= 100 And det9 < 1000 Then det9 = "         " & det9
            If det9 >= 1000 And det9 < 10000 Then det9 = "        " & det9
            If det9 >= 10000 And det9 < 100000 Then det9 = "       " & det9

            ' Dropping the group separator and then turning "," into "." leaves a "." decimal. For
            ' example, 12.5 becomes "          12.500000", which is 19 characters, exactly the
            ' limit.
            det9 = det9.Replace(".", "")
            det9 = det9.Replace(",", ".")

            ' The amount is price times quantity, formatted with N2 and padded. Its separators are
            ' kept, so 12.5 × 2 gives "25,00" with 14 leading spaces, which is 19 characters.
            Tutar = fiyat * miktar
            Dim Single_deger3 As Single
            Single_deger3 = Tutar
            Tutar = Single_deger3.ToString("N2")
            If Tutar >= 0 And Tutar < 1 Then Tutar = "               " & Tutar
            If Tutar >= 1 And Tutar < 10 Then Tutar = "               " & Tutar
            If Tutar >= 10 And Tutar < 100 Then Tutar = "              " & Tutar
            If Tutar >= 100 And Tutar < 1000 Then Tutar = "             " & Tutar
            If Tutar >= 1000 And Tutar < 10000 Then Tutar = "           " & Tutar
            If Tutar >= 10000 And Tutar < 100000 Then Tutar = "          " & Tutar
            det8 = liste2.Item(3, Satirno).Value
            ' Example: a rate of 18 becomes "18.0", which is 4 characters and passes the check
            ' below.
            det8 = det8 & ".0"

            ' The three discount rates are always zero, formatted with N2 in the current culture.
            det6 = "0"

            Dim Single_deger1 As Single
            Single_deger1 = det6
            det6 = Single_deger1.ToString("N2")

            det4 = "0"
            Single_deger1 = det4
            det4 = Single_deger1.ToString("N2")

            det3 = "0"
            Single_deger1 = det3
            det3 = Single_deger1.ToString("N2")
            ISLEM1.Text = Faturano
            ISLEM2.Text = det11
            ' ISLEM3 shows the padded amount's length, which is what the first check below tests.
            ISLEM3.Text = Tutar.Length
            ISLEM4.Text = Tutar

            ' Exit Sub ends the whole run. Lines already inserted stay in DSOFT_SFATURAH until the
            ' next save, and KAYDET stays enabled.
            If Tutar.Length > 19 Then
                MsgBox(Faturano & "  " & det11 & "  işlem yapılamadı.Tutar uzunluğu hatalı")
                cn.Close()
                Exit Sub
            End If
            If det9.Length > 19 Then
                MsgBox(Faturano & "  " & det11 & "-" & det9 & "  işlem yapılamadı.Fiyat uzunluğu hatalı(" & det9.Length & ")")
                cn.Close()
                Exit Sub
            End If
            If det8.Length > 4 Then
                MsgBox(Faturano & "  " & det11 & "  işlem yapılamadı.Kdv uzunluğu hatalı")
                cn.Close()
                Exit Sub
            End If
            If det13.Length > 2 Then
                MsgBox(Faturano & "  " & det11 & "  işlem yapılamadı.Birim uzunluğu hatalı")
                cn.Close()
                Exit Sub
            End If
            If det14.Length > 13 Then
                MsgBox(Faturano & "  " & det11 & "  işlem yapılamadı.Miktar uzunluğu hatalı")
                cn.Close()
                Exit Sub
            End If
            ' A negative price or quantity gives a negative amount. That line is skipped without a
            ' message, but only after it has passed the length checks.
            If Tutar < 0 Then
                Continue For
            End If

            ' The 11 placeholders take the 11 values passed next, in the same order.
            cmd.CommandText = "insert into DSOFT_SFATURAH (BelgeNo,StokKodu,StokAdı,1Birim,Miktar1,Fiyat,Tutar,KdvOranı,1İskontoOranı,2İskontoOranı,3İskontoOranı) VALUES (?,?,?,?,?,?,?,?,?,?,?)"
            ParametreleriEkle(cmd, Faturano, det11, det10, det13, det14, det9, Tutar, det8, det6, det4, det3)
            cmd.ExecuteNonQuery()
            Continue For
        Next
        cn.Close()
        MsgBox("Kayıt işlemi yapıldı.")
        KAYDET.Enabled = False
        KAYDET.BackColor = Color.Gray
    End Sub

    ''' <summary>
    ''' Starts Access on the staging database and returns without waiting for Access to close.
    ''' </summary>
    Private Sub DONUSTUR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DONUSTUR.Click
        Process.Start("MSACCESS.EXE", "C:\EFATURA\EFATURA_SATIS.mdb")
        DONUSTUR.Enabled = False
        DONUSTUR.BackColor = Color.Gray
    End Sub

    ''' <summary>
    ''' The target name is built from the folder, year and subfolder, here
    ''' z:\DSOFT70\DATATS21\FTR21049.TXT.
    ''' </summary>
    Private Sub AKTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AKTAR.Click
        Dim Yol As String
        Dim DSOFT_YOLU As String = "z:\DSOFT70"
        Dim DSOFT_YIL As String = "21"
        Dim DSOFT_ALTDIZIN As String = "049"

        Dim dizin As String = "z:\DSOFT70\DATATS21"

        ' MoveFile throws if FATURA.TXT is missing or the target file already exists, and in that
        ' case the importer is not started.
        My.Computer.FileSystem.MoveFile("C:\EFATURA\FATURA.TXT", DSOFT_YOLU & "\DATATS" & DSOFT_YIL & "\FTR" & DSOFT_YIL & DSOFT_ALTDIZIN & ".TXT")

        ' Runs z:\DSOFT70\Dsoftw with a fixed argument string. The two variants differ only in the
        ' letters FE and FD, and checking MEVCUTLARIDEGISTIR picks FD.
        Yol = DSOFT_YOLU & "\Dsoftw " & DSOFT_YOLU & "\onln16ft 16" & DSOFT_YIL & DSOFT_ALTDIZIN & "FE000099990000000099999999SFTR" & DSOFT_YIL & DSOFT_ALTDIZIN & ".txt 0000000000000000 ZZZZZZZZZZZZZZZZ " & dizin


        If MEVCUTLARIDEGISTIR.Checked = True Then
            Yol = DSOFT_YOLU & "\Dsoftw " & DSOFT_YOLU & "\onln16ft 16" & DSOFT_YIL & DSOFT_ALTDIZIN & "FD000099990000000099999999SFTR" & DSOFT_YIL & DSOFT_ALTDIZIN & ".txt 0000000000000000 ZZZZZZZZZZZZZZZZ " & dizin
        End If
        ' Waits for the importer, which reads the file deleted below.
        Shell(Yol, AppWinStyle.NormalFocus, True)
        My.Computer.FileSystem.DeleteFile(DSOFT_YOLU & "\DATATS" & DSOFT_YIL & "\FTR" & DSOFT_YIL & DSOFT_ALTDIZIN & ".TXT")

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
