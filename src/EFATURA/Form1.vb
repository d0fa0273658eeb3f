' Loads invoice headers and invoice lines from two Excel sheets into two grids. It then rewrites
' them as fixed-width text values in two staging tables in EFATURA.mdb and hands a text file to an
' external importer. The buttons are meant to run in order: OKU fills the grids and the two count
' boxes, and KAYDET walks the grids by column index, writing header rows first and then line rows.
' DONUSTUR opens the database in MSACCESS.EXE, and AKTAR moves FATURA.TXT into the importer's
' folder and runs it. Button1 and Button2 trim the staging tables to a range of document numbers
' and rebind the grids to what is left. OKU, DONUSTUR and AKTAR disable themselves when they
' finish, and KAYDET does so only after a run that reaches its end.
Imports System.Data.OleDb
Namespace EFATURA
Public Class Form1
    ''' <summary>
    ''' These are kept at class level so the grids stay bound to them after OKU returns. Only ds1
    ''' and ds12 are filled, each once per form, because OKU disables itself.
    ''' </summary>
    Dim ds1 As New DataSet
    Dim ds2 As New DataSet
    Dim ds12 As New DataSet
    Dim ds22 As New DataSet

    ''' <summary>
    ''' Shows the default instance of giris before closing this form.
    ''' </summary>
    Private Sub ÇIKIŞ_Click(sender As Object, e As EventArgs) Handles ÇIKIŞ.Click
        giris.Show()
        Me.Close()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Empties the staging tables and reads both workbooks into the grids. Column positions in each
    ''' grid follow the order of the SELECT lists here, and KAYDET reads cells by those positions.
    ''' </summary>
    Private Sub OKU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKU.Click

        Dim baglan As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")
        Dim komut As New OleDbCommand
        baglan.Open()
        komut.Connection = baglan

        ' SIRALA is emptied along with the two staging tables, so every read starts from empty
        ' tables.
        komut.CommandText = "DELETE FROM DSOFT_SFATURAB"
        komut.ExecuteNonQuery()
        komut.CommandText = "DELETE FROM DSOFT_SFATURAH"
        komut.ExecuteNonQuery()
        komut.CommandText = "DELETE FROM SIRALA"
        komut.ExecuteNonQuery()

        baglan.Close()

        Dim adres2 As String
        adres2 = "C:\EFATURA\PEPSI\FATURA TOPLAM.xls"

        ' The Excel 8.0 provider treats each worksheet as a table named with a trailing '$', which
        ' is what the FROM clause below uses.
        Dim baglanti1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & adres2 + ";Extended Properties=Excel 8.0;")

        Dim da1 As New OleDbDataAdapter
        Dim adaptor1 As New OleDbCommand
        adaptor1.Connection = baglanti1
        ' Header grid columns come out as 0 Fatura No, 1 Tarih, 2 SN ID, 3 Unvan, 5 T.C. Kimlik
        ' No, 6 Vergi No, 7 Net Tutar, 8 Fatura Toplamı, 9 Temsilci Adı, 10 Tahsilat Şekli, 11
        ' Araç. Rows with an empty Fatura No are dropped.
        adaptor1.CommandText = _
        "SELECT [Fatura No],[Tarih],[SN ID],[Unvan],[Vergi Dairesi],[T#C#Kimlik No],[Vergi No],[Net Tutar],[Fatura Toplamı],[Temsilci Adı],[Tahsilat Şekli],[Araç],[Kampanya],[Top#İndirim] FROM [Fatura Toplam$] Where [Fatura No] is not null"
        da1.SelectCommand = adaptor1
        ' A failed read only shows the message, and the method carries on to the second workbook
        ' and the counts.
        Try
            da1.Fill(ds1, "sheet1")
            liste.DataSource = ds1
            liste.DataMember = "sheet1"
        Catch ex As Exception
            MessageBox.Show("Dosya Okunamadı, Dosyanın ismini ve sayfa ismini yanlış yazmış olabilirsiniz.")
        End Try

        Dim adres As String
        adres = "C:\EFATURA\PEPSI\FATURA DETAY.xls"

        Dim baglanti As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & adres + ";Extended Properties=Excel 8.0;")

        Dim da2 As New OleDbDataAdapter
        Dim adaptor2 As New OleDbCommand
        adaptor2.Connection = baglanti
        ' Sorting by Fatura No keeps each document's lines together, which the per-document
        ' running totals in KAYDET depend on. Columns come out as 0 Fatura No, 1 Mamul No, 2 Mamul
        ' Adı, 3 Birim, 4 Miktar, 5 Birim Fiyat, 6 Brüt Tutar, 7 KDV, 8 to 10 the three rates, 11
        ' Kampanya Tutarı.
        adaptor2.CommandText = _
        "SELECT [Fatura No],[Mamul No],[Mamul Adı],[Birim],[Miktar],[Birim Fiyat],[Brüt Tutar],[KDV Oranı],[Kamp1 Oranı],[Nok#İsk#Oranı],[Kamp2 Oranı],[Kampanya Tutarı] FROM [Fatura Detay$] order by [Fatura No],[Mamul Adı]"
        da2.SelectCommand = adaptor2
        Try
            da2.Fill(ds12, "sheet1")
            liste2.DataSource = ds12
            liste2.DataMember = "sheet1"
        Catch ex As Exception
            MessageBox.Show("Dosya Okunamadı, Dosyanın ismini ve sayfa ismini yanlış yazmış olabilirsiniz.")
        End Try

        ' These two counts, not the grids, set how many rows the two KAYDET loops visit.
        BelgeSayısı.Text = liste.Rows.Count
        HareketSayısı.Text = liste2.Rows.Count
        OKU.Enabled = False
    End Sub

    Private Sub DONUSTUR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DONUSTUR.Click
        ' Opens EFATURA.mdb in a separate MSACCESS.EXE process and does not wait for it.
        Process.Start("MSACCESS.EXE", "C:\EFATURA\EFATURA.mdb")
        DONUSTUR.Enabled = False
    End Sub

    ''' <summary>
    ''' Expects C:\EFATURA\FATURA.TXT to exist. The file is renamed into the importer's DATATS
    ''' folder as FTR plus RANDEVU plus DOSYAADI, the importer is run on it, and the renamed copy is
    ''' deleted afterwards.
    ''' </summary>
    Private Sub AKTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AKTAR.Click

        Dim ORJİNAL_PATH As String
        Dim RANDEVU As String
        Dim DOSYAADI As String
        Dim KOMUT As String

        ORJİNAL_PATH = "C:\BILGI\DSOFT70"
        RANDEVU = "21"
        DOSYAADI = "999"
        '***********************************************************
        '
        ' DATASOFT AKTRAM KODLARI ADİMLAR HALİNDE AŞAĞIDA YAZILMIŞTIR.
        '
        ' 1- EFATURAYI EXELDEN ACCESE AKTAR.
        '
        ' 2- DSOFT_SFATURAB ve DSOFT_SFATURAH tablolarını UK16ACC.mdb datasofta uygun dosya olarak aç.
        '
        ' 3- AÇTIĞIN MDB DOSYASINI DÖNÜEKTİR.
        '
        ' 4- DSON aktarım başlar.
        '
        '************************************************************
        Dim DOSYAYOLU As String

        DOSYAYOLU = "C:\BILGI\DSOFT70\DATATS21"

        'FTR21999.TXT DOSYASINI DATATS21 ALTINA AKTAR

        My.Computer.FileSystem.MoveFile("C:\EFATURA\FATURA.TXT", ORJİNAL_PATH & "\DATATS" & RANDEVU & "\FTR" & RANDEVU & DOSYAADI & ".TXT")
        ' The whole command line is passed to Shell as one string, with the importer path, its
        ' arguments and DOSYAYOLU separated by spaces.
        KOMUT = ORJİNAL_PATH & "\Dsoftw " & ORJİNAL_PATH & "\onln16ft 16" & RANDEVU & DOSYAADI _
            & "FE000099990000000099999999SFTR" & RANDEVU & DOSYAADI & ".txt 0000000000000000" _
            & " ZZZZZZZZZZZZZZZZ " & DOSYAYOLU


        ' Ticking the box swaps only the two letters after the document number, from FE to FD; the
        ' rest of the command stays the same.
        If MEVCUTLARIDEGISTIR.Checked = True Then
            KOMUT = ORJİNAL_PATH & "\Dsoftw " & ORJİNAL_PATH & "\onln16ft 16" & RANDEVU & DOSYAADI _
               & "FD000099990000000099999999SFTR" & RANDEVU & DOSYAADI & ".txt 0000000000000000" _
               & " ZZZZZZZZZZZZZZZZ " & DOSYAYOLU
        End If
        ' Waits for the importer, which reads the file deleted below.
        Shell(KOMUT, AppWinStyle.NormalFocus, True)

        'FTR21999.TXT DOYASINI SİL

        My.Computer.FileSystem.DeleteFile(ORJİNAL_PATH & "\DATATS" & RANDEVU & "\FTR" & RANDEVU & DOSYAADI & ".TXT")
        ' The message appears once Shell returns and the delete has succeeded. MoveFile is called
        ' without overwrite, so it throws if a renamed file from an earlier run that stopped early
        ' is still in place.
        MsgBox(" Aktarım Tamamlandı.", MsgBoxStyle.Information, "Datasoft'a Aktar")
        AKTAR.Enabled = False
    End Sub

    ''' <summary>
    ''' Writes one DSOFT_SFATURAB row per header grid row, then walks the line grid. Lines with a
    ''' non-negative gross amount become DSOFT_SFATURAH rows. Negative lines update discount or note
    ''' columns on their document's header row instead. All work shares one connection and one
    ''' reused command.
    ''' </summary>
    Private Sub KAYDET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KAYDET.Click

        Dim veri1kod, veri1ünvan, veri1carikod, veriytip1, veriytip2, veritop, veriyek As String
        Dim veriytutar1 As Double
        Dim verifisno As String
        Dim veritoplamtutar As Double
        Dim verihaciyekun As String
        Dim veriisktutar As String
        Dim veribilgi2 As String
        Dim veri2hacim As String
        Dim veri2tutar, veri2birfiyat, veri2isk1oran, veri2isk2oran, veri2isk3oran, veri2isk4oran As String
        Dim veri2kod, veri2ad As String


        Dim sorgu1 As OleDbCommand

        ' The same connection and command serve every insert and update below. Each early exit
        ' closes the connection before returning.
        Dim baglan1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")


        sorgu1 = New OleDbCommand
        baglan1.Open()
        sorgu1.Connection = baglan1
        ' A save stopped by a check below leaves its rows; saving again starts from empty tables.
        sorgu1.CommandText = "DELETE FROM DSOFT_SFATURAB"
        sorgu1.ExecuteNonQuery()
        sorgu1.CommandText = "DELETE FROM DSOFT_SFATURAH"
        sorgu1.ExecuteNonQuery()


        veriyek = ""

        ' The bound comes from BelgeSayısı text set by OKU or Button2, converted to an integer.
        ' The loop reads each cell with liste.Item(column, row).
        For i As Integer = 0 To BelgeSayısı.Text - 1

            ' Column 1 is read here only to take the day and month out of it.
            veri1kod = CStr(liste.Item(0, i).Value)
            veri1ünvan = CStr(liste.Item(1, i).Value)
            Dim ay As String
            ' Takes characters 4 and 5 as the month and 1 and 2 as the day, which expects the date
            ' text to start with a two-digit day and a two-digit month.
            ay = Mid(veri1ünvan, 4, 2)
            Dim gun As String
            gun = Mid(veri1ünvan, 1, 2)
            veri1carikod = liste.Item(2, i).Value.ToString
            ' When SN ID is empty, the account code comes from Vergi No, and T.C. Kimlik No wins
            ' over it whenever both are present.
            If liste.Item(2, i).Value.ToString = "" Then
                If liste.Item(6, i).Value.ToString = "" Then
                Else
                    veri1carikod = liste.Item(6, i).Value
                    ' Only 7-, 8- and 9-digit values are left-padded with zeros to ten characters:
                    ' 12345678 becomes 0012345678. Other lengths pass through unchanged.
                    If veri1carikod.Length = 9 Then veri1carikod = "0" & veri1carikod
                    If veri1carikod.Length = 8 Then veri1carikod = "00" & veri1carikod
                    If veri1carikod.Length = 7 Then veri1carikod = "000" & veri1carikod


                End If

                If liste.Item(5, i).Value.ToString = "" Then
                Else
                    veri1carikod = liste.Item(5, i).Value

                End If
            Else
                veri1carikod = liste.Item(2, i).Value.ToString
            End If

            ' Ünvan is cut to its first 30 characters.
            veri1ünvan = liste.Item(3, i).Value
            veri1ünvan = Mid(veri1ünvan, 1, 30)
            ' Net Tutar goes to Toplam and Fatura Toplamı goes to Yekün.
            veriytip1 = liste.Item(7, i).Value
            veriytip2 = liste.Item(8, i).Value
            veriyek = liste.Item(10, i).Value.ToString


            ' Each header row opens its own connection to SOFORLISTE.mdb to look up the vehicle
            ' plate from column 11.
            Dim SOFORLISTE As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\SOFORLISTE.mdb")
            Dim araç As New OleDb.OleDbDataAdapter("select * from SOFORLISTE where PLAKA=? ", SOFORLISTE)
            araç.SelectCommand.Parameters.AddWithValue("?", liste.Item(11, i).Value.ToString)
            Dim KAYIT As String

            SOFORLISTE.Open()
            Dim KAYITLARI As New DataTable
            araç.Fill(KAYITLARI)
            SOFORLISTE.Close()
            Dim KAYITSAYISI As Double
            KAYITSAYISI = KAYITLARI.Rows.Count

            ' With no match the plate is followed by '*'. Otherwise the second column of the first
            ' matching row is used.
            If KAYITSAYISI = 0 Then
                KAYIT = "*"
            Else
                KAYIT = KAYITLARI.Rows(0).ItemArray(1).ToString
            End If

            ' Builds text such as 'Temsilci:name / Plaka:plate-value', which the next line cuts to
            ' 60 characters for Bilgi1.
            veritop = "Temsilci:" & liste.Item(9, i).Value & " / Plaka:" & liste.Item(11, i).Value & "-" & KAYIT
            veritop = Mid(veritop, 1, 60)
            veribilgi2 = "Ödeme Şekli:" & veriyek
            veribilgi2 = Mid(veribilgi2, 1, 60)
            ' The first sub-discount fields start empty. The line loop may fill them later through
            ' updates keyed on Belge No.
            verihaciyekun = ""
            veriisktutar = ""

            ' OleDb matches '?' markers by position, so the parameters must be cleared and then
            ' added in the same order as the column list.
            sorgu1.Parameters.Clear()
            sorgu1.CommandText = _
         "insert into DSOFT_SFATURAB " _
         & "([1 Alt İskonto Tipi],[1 Alt İskonto Tutarı],[Bilgi1],[Bilgi2],[Belge No],[Ay],[Gün],[Cari Kodu],[Ünvan1],[Toplam],[Yekün]) " _
         & "VALUES (?,?,?,?,?,?,?,?,?,?,?)"
            sorgu1.Parameters.AddWithValue("?", verihaciyekun)
            sorgu1.Parameters.AddWithValue("?", veriisktutar)
            sorgu1.Parameters.AddWithValue("?", veritop)
            sorgu1.Parameters.AddWithValue("?", veribilgi2)
            sorgu1.Parameters.AddWithValue("?", veri1kod)
            sorgu1.Parameters.AddWithValue("?", ay)
            sorgu1.Parameters.AddWithValue("?", gun)
            sorgu1.Parameters.AddWithValue("?", veri1carikod)
            sorgu1.Parameters.AddWithValue("?", veri1ünvan)
            sorgu1.Parameters.AddWithValue("?", veriytip1)
            sorgu1.Parameters.AddWithValue("?", veriytip2)
            sorgu1.ExecuteNonQuery()


            ISLEM1.Text = veri1kod
            ISLEM1.Refresh()

        Next


        ' These pairs hold a running sum and the document it belongs to. Each sum restarts when
        ' the line grid moves to a new Fatura No.
        Dim veridiptutar As Double
        veridiptutar = 0
        Dim veridipfisno As String
        veridipfisno = ""
        veriytutar1 = 0
        Dim veriyfisno As String
        veriyfisno = ""
        veritoplamtutar = 0
        Dim verikapakfisno As String
        verikapakfisno = ""

        'HAREKET DETAYI YAZILIYOR*************************
        For j As Integer = 0 To HareketSayısı.Text - 1
            Dim firsatei As Double
            Dim pasaj As Double
            Dim ısk As String
            ' Columns follow the detail SELECT order. Here row j is read by position as well.
            verifisno = CStr(liste2.Item(0, j).Value)

            ' A single-space code is stored as '-'. A truly empty code skips the stock lookup
            ' below.
            If liste2.Item(1, j).Value.ToString = " " Then
                veri2kod = "-"
            Else
                veri2kod = liste2.Item(1, j).Value.ToString
            End If

            If veri2kod = "" Then
                veri2ad = liste2.Item(2, j).Value.ToString
                veri2ad = Mid(veri2ad, 1, 50)
            Else

                Dim stokad As String
                stokad = ""
                Dim STOKLISTE As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\STOKLISTE.mdb")
                ' A code found in STOKLISTE.mdb takes its name from the third column of the first
                ' match, prefixed with '*'. Otherwise the sheet's Mamul Adı is used. Either way
                ' the name is cut to 50 characters.
                Dim stok As New OleDb.OleDbDataAdapter("select * from STOKLISTE where [Ürün Kodu]=? ", STOKLISTE)
                stok.SelectCommand.Parameters.AddWithValue("?", veri2kod)

                STOKLISTE.Open()
                Dim KAYITLARI As New DataTable
                stok.Fill(KAYITLARI)
                STOKLISTE.Close()
                Dim KAYITSAYISI As Double
                KAYITSAYISI = KAYITLARI.Rows.Count

                If KAYITSAYISI = 0 Then
                    veri2ad = liste2.Item(2, j).Value.ToString
                    veri2ad = Mid(veri2ad, 1, 50)
                Else
                    stokad = KAYITLARI.Rows(0).ItemArray(2).ToString
                    veri2ad = "*" & stokad
                    veri2ad = Mid(veri2ad, 1, 50)
                End If
            End If

            ' Only the first two characters of Birim are kept.
            veri2hacim = CStr(liste2.Item(3, j).Value)
            veri2hacim = Mid(veri2hacim, 1, 2)
            veri2tutar = liste2.Item(4, j).Value
            ' With ',' as decimal mark and '.' as group separator, 12 formats as '12,0000' and
            ' gets six spaces, 13 characters in all. 1234 becomes '1.234,0000' plus four spaces,
            ' and dropping the '.' leaves 13 again. Each padded text converts back to the same
            ' number, so the ranges stay disjoint and at most one pad applies. Values below 0, or
            ' from 100000 up, stay unpadded.
            Dim yenisicaklik As Single = CSng(veri2tutar)
            veri2tutar = yenisicaklik.ToString("N4")
            If veri2tutar >= 0 And veri2tutar < 1 Then veri2tutar = "       " & veri2tutar
            If veri2tutar >= 1 And veri2tutar < 10 Then veri2tutar = "       " & veri2tutar
            If veri2tutar >= 10 And veri2tutar < 100 Then veri2tutar = "      " & veri2tutar
            If veri2tutar >= 100 And veri2tutar < 1000 Then veri2tutar = "     " & veri2tutar
            If veri2tutar >= 1000 And veri2tutar < 10000 Then veri2tutar = "    " & veri2tutar
            If veri2tutar >= 10000 And veri2tutar < 100000 Then veri2tutar = "   " & veri2tutar
            ' Removes the group separator but keeps the decimal comma in the quantity.
            veri2tutar = veri2tutar.Replace(".", "")


            veri2birfiyat = liste2.Item(5, j).Value
            ' With six decimals, 5 formats as '5,000000' and gets eleven spaces, 19 characters in
            ' all. 1234.5 becomes '1.234,500000' plus eight spaces, which also comes to 19 once
            ' the '.' is gone.
            Dim yenisicaklik1 As Single = CSng(veri2birfiyat)
            veri2birfiyat = yenisicaklik1.ToString("N6")
            If veri2birfiyat >= 0 And veri2birfiyat < 1 Then veri2birfiyat = "           " & veri2birfiyat
            If veri2birfiyat >= 1 And veri2birfiyat < 10 Then veri2birfiyat = "           " & veri2birfiyat
            If veri2birfiyat >= 10 And veri2birfiyat < 100 Then veri2birfiyat = "          " & veri2birfiyat
            If veri2birfiyat >= 100 And veri2birfiyat < 1000 Then veri2birfiyat = "         " & veri2birfiyat
            If veri2birfiyat >= 1000 And veri2birfiyat < 10000 Then veri2birfiyat = "        " & veri2birfiyat
            If veri2birfiyat >= 10000 And veri2birfiyat < 100000 Then veri2birfiyat = "       " & veri2birfiyat
            ' Unlike the quantity, the price ends up with '.' as its decimal mark.
            veri2birfiyat = veri2birfiyat.Replace(".", "").Replace(",", ".")
            Dim veri2br As String

            'FİRSATEİ BÖLMESİ

            veri2br = liste2.Item(6, j).Value

            ISLEM1.Text = verifisno
            ISLEM1.Refresh()
            ISLEM2.Text = veri2kod
            ISLEM2.Refresh()

            ' Kampanya Tutarı and the unformatted Brüt Tutar are kept as numbers for the discount
            ' checks below.
            firsatei = liste2.Item(11, j).Value
            pasaj = veri2br
            ' A negative campaign amount that lies above the gross amount counts toward the second
            ' sub-discount. For example, a campaign of -5 against a gross of -20 qualifies, while
            ' a campaign of -5 against a gross of 100 does not.
            If firsatei < 0 Then
                If firsatei > pasaj Then
                    ' The sum restarts on the first qualifying line of a new document. It only
                    ' carries over if the previous qualifying line had the same Fatura No.
                    If veriyfisno = verifisno Then
                    Else
                        veriytutar1 = 0
                    End If
                    veriyfisno = verifisno
                    veriytutar1 = veriytutar1 + firsatei
                    ' The sum is turned back into text, and its '.' is swapped for ',' before CSng
                    ' reads it again. The result is then formatted with two decimals and the same
                    ' padding steps as the gross amount.
                    ısk = CStr(veriytutar1)
                    ısk = ısk.Replace(".", ",")
                    yenisicaklik = CSng(ısk)
                    ısk = yenisicaklik.ToString("N2")
                    If ısk >= 0 And ısk < 1 Then ısk = "               " & ısk
                    If ısk >= 1 And ısk < 10 Then ısk = "               " & ısk
                    If ısk >= 10 And ısk < 100 Then ısk = "              " & ısk
                    If ısk >= 100 And ısk < 1000 Then ısk = "             " & ısk
                    If ısk >= 1000 And ısk < 10000 Then ısk = "           " & ısk
                    If ısk >= 10000 And ısk < 100000 Then ısk = "          " & ısk
                    Dim CEKi As String
                    CEKi = "T"

                    ' Overwrites the header's second sub-discount with the running sum each time,
                    ' so the header ends up holding the document's total.
                    sorgu1.Parameters.Clear()
                    sorgu1.CommandText = _
         "update DSOFT_SFATURAB " _
         & "set [2 Alt İskonto Tipi]=?,[2 Alt İskonto Tutarı]=?" _
         & " where [Belge No]=? "
                    sorgu1.Parameters.AddWithValue("?", CEKi)
                    sorgu1.Parameters.AddWithValue("?", ısk)
                    sorgu1.Parameters.AddWithValue("?", verifisno)
                    sorgu1.ExecuteNonQuery()
                End If

            End If

            ' 12.5 becomes '12,50' plus fourteen spaces, and 1234.5 becomes '1.234,50' plus
            ' eleven. Both come to 19 characters, and here the group '.' stays in place.
            yenisicaklik1 = CSng(veri2br)
            veri2br = yenisicaklik1.ToString("N2")
            If veri2br >= 0 And veri2br < 1 Then veri2br = "               " & veri2br
            If veri2br >= 1 And veri2br < 10 Then veri2br = "               " & veri2br
            If veri2br >= 10 And veri2br < 100 Then veri2br = "              " & veri2br
            If veri2br >= 100 And veri2br < 1000 Then veri2br = "             " & veri2br
            If veri2br >= 1000 And veri2br < 10000 Then veri2br = "           " & veri2br
            If veri2br >= 10000 And veri2br < 100000 Then veri2br = "          " & veri2br
            ' KDV only gets '.0' appended, so 18 becomes '18.0': four characters, the most the KDV
            ' check allows.
            veri2isk1oran = liste2.Item(7, j).Value
            veri2isk1oran = veri2isk1oran & ".0"
            veri2isk2oran = liste2.Item(8, j).Value
            ' Each of the three rates is formatted with two decimals and no padding.
            Dim yenisicaklik2 As Single = CSng(veri2isk2oran)
            veri2isk2oran = yenisicaklik2.ToString("N2")
            veri2isk3oran = liste2.Item(9, j).Value
            Dim yenisicaklik3 As Single = CSng(veri2isk3oran)
            veri2isk3oran = yenisicaklik3.ToString("N2")
            veri2isk4oran = liste2.Item(10, j).Value
            Dim yenisicaklik4 As Single = CSng(veri2isk4oran)
            veri2isk4oran = yenisicaklik4.ToString("N2")


            ' A negative line with one of the listed stock codes adds its quantity to a
            ' per-document total, which is written into the header's Bilgi2 note.
            If veri2br < 0 Then
                If veri2kod = "52058" Or veri2kod = "52059" Or veri2kod = "52062" Or veri2kod = "52064" Or veri2kod = "52065" Or veri2kod = "52066" Then
                    If verikapakfisno = verifisno Then
                    Else
                        veritoplamtutar = 0
                    End If

                    verikapakfisno = verifisno
                    ' The formatted quantity is parsed, rounded to two decimals through the 'N'
                    ' format, and then added to the total.
                    yenisicaklik = CSng(veri2tutar)
                    veritoplamtutar = veritoplamtutar + CDbl(yenisicaklik.ToString("N"))
                    ' veriyek still holds the last header's payment: take this document's own.
                    For Each belge As DataGridViewRow In liste.Rows
                        If CStr(belge.Cells(0).Value) = verifisno Then veriyek = belge.Cells(10).Value.ToString
                    Next
                    ' The whole note is cut to 60 characters, so a long payment text can cut the
                    ' total off the end.
                    veribilgi2 = "Ödeme Şekli:" & veriyek & " - " & veritoplamtutar & " Kapak/Kupon Alınmıştır."
                    veribilgi2 = Mid(veribilgi2, 1, 60)

                    sorgu1.Parameters.Clear()
                    sorgu1.CommandText = _
                 "update DSOFT_SFATURAB " _
                 & "set [Bilgi2]=?" _
                 & " where [Belge No]=? "
                    sorgu1.Parameters.AddWithValue("?", veribilgi2)
                    sorgu1.Parameters.AddWithValue("?", verifisno)
                    sorgu1.ExecuteNonQuery()
                End If
            End If

            'GRUP İSKONTO SİLİYORDU
            If veri2kod = "52058" Or veri2kod = "52059" Or veri2kod = "52065" Then
                ' Three of the listed codes never reach the first sub-discount. They still go
                ' through the length checks and are inserted as lines when their gross amount is
                ' not negative.
                GoTo satırsat
            End If

            ' Negative lines that get this far are summed per document into the header's first
            ' sub-discount. They are never inserted as lines.
            If veri2br < 0 Then
                ' A gross amount below a nonzero campaign amount, such as -20 against -5, is left
                ' out. Together with the campaign block above, this keeps that line in the second
                ' sub-discount only. A campaign amount of 0 lets the line through.
                If pasaj < firsatei Then
                    If firsatei = 0 Then
                    Else
                        GoTo satırsat
                    End If
                End If

                If veridipfisno = verifisno Then
                Else
                    veridiptutar = 0
                End If
                veridipfisno = verifisno
                ' veri2br is the formatted text at this point. VB reads it back as a number for
                ' the addition.
                veridiptutar = veridiptutar + veri2br
                ısk = CStr(veridiptutar)
                ısk = ısk.Replace(".", ",")
                yenisicaklik = CSng(ısk)
                ısk = yenisicaklik.ToString("N2")
                If ısk >= 0 And ısk < 1 Then ısk = "               " & ısk
                If ısk >= 1 And ısk < 10 Then ısk = "               " & ısk
                If ısk >= 10 And ısk < 100 Then ısk = "              " & ısk
                If ısk >= 100 And ısk < 1000 Then ısk = "             " & ısk
                If ısk >= 1000 And ısk < 10000 Then ısk = "           " & ısk
                If ısk >= 10000 And ısk < 100000 Then ısk = "          " & ısk
                Dim CEKi As String
                CEKi = "T"

                ' As with the second sub-discount, each update overwrites the header's first
                ' sub-discount with the sum so far.
                sorgu1.Parameters.Clear()
                sorgu1.CommandText = _
                "update DSOFT_SFATURAB " _
                & "set [1 Alt İskonto Tipi]=?,[1 Alt İskonto Tutarı]=?" _
                & " where [Belge No]=? "
                sorgu1.Parameters.AddWithValue("?", CEKi)
                sorgu1.Parameters.AddWithValue("?", ısk)
                sorgu1.Parameters.AddWithValue("?", verifisno)
                sorgu1.ExecuteNonQuery()

            End If

' Every path meets here. A failing length check ends the whole save, and rows already written stay
' in the staging tables until the next save empties them.
satırsat:
            ' Shows the current document, the code and the formatted amount, so the row that trips
            ' a check below stays visible.
            ISLEM1.Text = verifisno
            ISLEM2.Text = veri2kod
            ISLEM3.Text = veri2br.Length
            ISLEM4.Text = veri2br


            ' The limits match the padded widths: 19 for amount and price, 4 for KDV, 2 for unit,
            ' and 13 for quantity. For example, a gross amount of 100000 or more is left unpadded,
            ' so it passes here unless its formatted text is longer than 19 characters.
            If veri2br.Length > 19 Then
                MsgBox(verifisno & "  " & veri2kod & "  " & "işlem yapılamadı.Tutar uzunluğu hatalı")
                baglan1.Close()
                Exit Sub
            End If

            If veri2birfiyat.Length > 19 Then
                MsgBox(verifisno & "  " & veri2kod & "  " & "işlem yapılamadı.Fiyat uzunluğu hatalı")
                baglan1.Close()
                Exit Sub
            End If

            If veri2isk1oran.Length > 4 Then
                MsgBox(verifisno & "  " & veri2kod & "  " & "işlem yapılamadı.Kdv uzunluğu hatalı")
                baglan1.Close()
                Exit Sub
            End If

            If veri2hacim.Length > 2 Then
                MsgBox(verifisno & "  " & veri2kod & "  " & "işlem yapılamadı.Birim uzunluğu hatalı")
                baglan1.Close()
                Exit Sub
            End If

            If veri2tutar.Length > 13 Then
                MsgBox(verifisno & "  " & veri2kod & "  " & "işlem yapılamadı.Miktar uzunluğu hatalı")
                baglan1.Close()
                Exit Sub
            End If

            ' Only lines with a non-negative gross amount become line rows. Negative ones have
            ' already been folded into header fields above.
            If veri2br < 0 Then
            Else
                sorgu1.Parameters.Clear()
                sorgu1.CommandText = _
                  "insert into DSOFT_SFATURAH " _
                     & "(BelgeNo,StokKodu,StokAdı,1Birim,Miktar1,Fiyat,Tutar,KdvOranı,1İskontoOranı,2İskontoOranı,3İskontoOranı) " _
                     & "VALUES (?,?,?,?,?,?,?,?,?,?,?)"
                ' Values are added in the column order of the insert: document, code, name, unit,
                ' quantity, price, amount, KDV, then the three rates.
                sorgu1.Parameters.AddWithValue("?", verifisno)
                sorgu1.Parameters.AddWithValue("?", veri2kod)
                sorgu1.Parameters.AddWithValue("?", veri2ad)
                sorgu1.Parameters.AddWithValue("?", veri2hacim)
                sorgu1.Parameters.AddWithValue("?", veri2tutar)
                sorgu1.Parameters.AddWithValue("?", veri2birfiyat)
                sorgu1.Parameters.AddWithValue("?", veri2br)
                sorgu1.Parameters.AddWithValue("?", veri2isk1oran)
                sorgu1.Parameters.AddWithValue("?", veri2isk2oran)
                sorgu1.Parameters.AddWithValue("?", veri2isk3oran)
                sorgu1.Parameters.AddWithValue("?", veri2isk4oran)

                sorgu1.ExecuteNonQuery()
            End If
        Next



        ' The connection is closed and the button disabled only when both loops finish without an
        ' early exit.
        baglan1.Close()
        MsgBox("Kayıt işlemi yapıldı.")
        KAYDET.Enabled = False
    End Sub


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Shows the highest and lowest Belge No now in DSOFT_SFATURAB, so they can be edited before
    ''' Button2 trims the tables. An aggregate query returns one row even on an empty table, with a
    ''' DBNull value that shows as empty text.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim baglanti = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")
        Dim adaptor = New OleDb.OleDbDataAdapter("SELECT Max(DSOFT_SFATURAB.[Belge No]) AS [EnÇokBelge No] FROM DSOFT_SFATURAB;", baglanti)
        Dim tablo = New DataTable
        baglanti.Open()
        adaptor.Fill(tablo)
        Dim kayıtsayisi As Double
        kayıtsayisi = tablo.Rows.Count
        If kayıtsayisi = 0 Then
        Else
            BelgenoMAX.Text = tablo.Rows(0).ItemArray(0).ToString
        End If
        baglanti.Close()

        Dim baglanti2 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")
        Dim adaptor2 = New OleDb.OleDbDataAdapter("SELECT Min(DSOFT_SFATURAB.[Belge No]) AS [EnAzBelge No] FROM DSOFT_SFATURAB;", baglanti2)
        Dim tablo2 = New DataTable
        baglanti2.Open()
        adaptor2.Fill(tablo2)
        Dim kayıtsayisi2 As Double
        kayıtsayisi2 = tablo2.Rows.Count
        If kayıtsayisi2 = 0 Then
        Else
            BelgenoMIN.Text = tablo2.Rows(0).ItemArray(0).ToString
        End If
        baglanti2.Close()

    End Sub

    ''' <summary>
    ''' Deletes header and line rows whose document number falls outside the MIN and MAX boxes. It
    ''' then rebinds both grids straight to the staging tables and resets the counts that KAYDET
    ''' loops over.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim baglan As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")
        Dim komut2 As New OleDbCommand
        baglan.Open()
        komut2.Connection = baglan
        ' The same command is reused for all four deletes, so its parameter list is cleared before
        ' each new '?' value is added.
        komut2.CommandText = "DELETE DSOFT_SFATURAB.[Belge No] FROM(DSOFT_SFATURAB) WHERE (((DSOFT_SFATURAB.[Belge No])<?));"
        komut2.Parameters.AddWithValue("?", BelgenoMIN.Text)
        komut2.ExecuteNonQuery()
        komut2.Connection = baglan
        komut2.Parameters.Clear()
        komut2.CommandText = "DELETE DSOFT_SFATURAB.[Belge No] FROM(DSOFT_SFATURAB) WHERE (((DSOFT_SFATURAB.[Belge No])>?));"
        komut2.Parameters.AddWithValue("?", BelgenoMAX.Text)
        komut2.ExecuteNonQuery()
        komut2.Connection = baglan
        komut2.Parameters.Clear()
        komut2.CommandText = "DELETE DSOFT_SFATURAH.[BelgeNo] FROM(DSOFT_SFATURAH) WHERE (((DSOFT_SFATURAH.[BelgeNo])<?));"
        komut2.Parameters.AddWithValue("?", BelgenoMIN.Text)
        komut2.ExecuteNonQuery()
        komut2.Connection = baglan
        komut2.Parameters.Clear()
        komut2.CommandText = "DELETE DSOFT_SFATURAH.[BelgeNo] FROM(DSOFT_SFATURAH) WHERE (((DSOFT_SFATURAH.[BelgeNo])>?));"
        komut2.Parameters.AddWithValue("?", BelgenoMAX.Text)
        komut2.ExecuteNonQuery()
        baglan.Close()

        MsgBox(1)

        ' The closed connection is opened again for each fill, and the grids now show the staging
        ' tables' own columns in document order.
        Dim adaptor = New OleDb.OleDbDataAdapter("SELECT * FROM DSOFT_SFATURAB ORDER BY [BELGE NO] ", baglan)
        Dim tablo = New DataTable
        baglan.Open()
        adaptor.Fill(tablo)
        liste.DataSource = tablo
        baglan.Close()
        Dim adaptor2 = New OleDb.OleDbDataAdapter("SELECT * FROM DSOFT_SFATURAH ORDER BY [BELGENO] ", baglan)
        Dim tablo2 = New DataTable
        baglan.Open()
        adaptor2.Fill(tablo2)
        liste2.DataSource = tablo2
        baglan.Close()

        ' These counts now come from the trimmed staging tables rather than the workbooks.
        BelgeSayısı.Text = liste.Rows.Count
        HareketSayısı.Text = liste2.Rows.Count

        MsgBox("SİLME İŞLEMİ YAPILDI")
    End Sub

End Class
End Namespace
