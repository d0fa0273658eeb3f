' Turns the orders in a fixed Excel sheet into invoice header and line rows in an Access database,
' then passes a text file to an external import program. The buttons are meant to run in order.
' OKU reads the sheet twice into two grids, one for header fields and one for line fields. KAYDET
' walks both grids and inserts into DSOFT_SFATURAB and DSOFT_SFATURAH. DONUSTUR opens the database
' in Access, and AKTAR moves C:\EFATURA\FATURA.TXT into the import folder and runs Dsoftw. Invoice
' numbers join the load-time B_FATURANO text with the row index, which ties header row i to line
' row i.
Imports System.Data.OleDb
Imports System.IO

Namespace EFATURA
Public Class TRENDYOL
    ''' <summary>
    ''' Receives the header query in OKU_Click and lives as long as the form, so a second Fill would
    ''' add rows to the same table; OKU disabling itself prevents that.
    ''' </summary>
    Dim ds1 As New DataSet
    Dim ds2 As New DataSet
    ''' <summary>
    ''' Receives the line query in OKU_Click and backs the liste2 grid.
    ''' </summary>
    Dim ds12 As New DataSet
    Dim ds22 As New DataSet

    ''' <summary>
    ''' Shows the logo only when the file exists, then builds the invoice number base from day,
    ''' month, hour and minute; for example, 5 October at 9:30 gives "TRD05100930-".
    ''' </summary>
    Private Sub TRENDYOL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        If System.IO.File.Exists("c:\efatura\bayi_logo.jpg") = True Then
            PictureBox1.ImageLocation = "c:\efatura\bayi_logo.jpg"
        Else
        End If

        ' Hour and minute are zero-padded, e.g. 9:30 adds "0930".
        B_FATURANO.Text = "TRD" & String.Format("{0:00}", Now.Day) & String.Format("{0:00}", Now.Month) & String.Format("{0:00}", Now.Hour) & String.Format("{0:00}", Now.Minute) & "-"
        H_FATURANO.Text = "TRD" & String.Format("{0:00}", Now.Day) & String.Format("{0:00}", Now.Month) & String.Format("{0:00}", Now.Hour) & String.Format("{0:00}", Now.Minute) & "-"
        ' The date is converted to text with the current culture; KAYDET later takes the day from
        ' characters 1-2 and the month from 4-5, which assumes a day-first layout.
        B_TARIH.Text = Now.Date

    End Sub

    ''' <summary>
    ''' Empties the staging tables, then loads the sheet into liste (headers) and liste2 (lines),
    ''' one grid row per spreadsheet row.
    ''' </summary>
    Private Sub OKU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKU.Click
        Dim Con As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")
        Dim kmt As New OleDbCommand

        Con.Open()
        kmt.Connection = Con
        kmt.CommandText = "DELETE FROM DSOFT_SFATURAB"
        kmt.ExecuteNonQuery()
        kmt.CommandText = "DELETE FROM DSOFT_SFATURAH"
        kmt.ExecuteNonQuery()
        kmt.CommandText = "DELETE FROM SIRALA"
        kmt.ExecuteNonQuery()
        Con.Close()

        Dim dosya_adi20 As String = "C:\EFATURA\TRENDYOL\TRENDYOL.xls"
        Dim yoldosyaconStr20 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dosya_adi20 + ";Extended Properties=Excel 8.0;"
        Dim yoldosyaconn20 As OleDbConnection = New OleDbConnection(yoldosyaconStr20)
        Dim yoldosya As New OleDbDataAdapter
        Dim cmd1 As New OleDbCommand
        cmd1.Connection = yoldosyaconn20
        ' The ? marks are positional OLE DB parameters, bound in the order they are added:
        ' BELGENO, TARIH and VKN, and then VKN again as TCNO. Every row gets the same base number
        ' and date. KAYDET reads these columns by position (0 number, 1 date, 2 VKN, 3 UNVAN, 7
        ' address), so the column order must stay as it is.
        cmd1.CommandText = "SELECT ? as BELGENO,? as TARIH,? as VKN ,[Alıcı] AS UNVAN,? AS TCNO,[ALICI] AS ADISOYADI,'' AS VERGIDAIRESI,[Fatura Adresi] AS ADRES,'' AS EPOSTA,'' AS ACIKLAMA FROM [Tedarikci_Siparisleri$]"
        cmd1.Parameters.AddWithValue("?", B_FATURANO.Text)
        cmd1.Parameters.AddWithValue("?", B_TARIH.Text)
        cmd1.Parameters.AddWithValue("?", B_VKN.Text)
        cmd1.Parameters.AddWithValue("?", B_VKN.Text)

        yoldosya.SelectCommand = cmd1
        Try
            ' On failure the user only sees a message and the method goes on, so the counts below
            ' reflect whatever the grids hold.
            yoldosya.Fill(ds1, "sheet1")
            liste.DataSource = ds1
            liste.DataMember = "sheet1"
        Catch ex As Exception
            MessageBox.Show("Dosya Okunamadı, Dosyanın ismini ve sayfa ismini yanlış yazmış olabilirsiniz.")
        End Try

        Dim dosya_adi34 As String = "C:\EFATURA\TRENDYOL\TRENDYOL.xls"
        Dim yoldosyaconStr30 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dosya_adi34 + ";Extended Properties=Excel 8.0;"
        Dim yoldosyaconn30 As OleDbConnection = New OleDbConnection(yoldosyaconStr30)
        Dim yoldosya2 As New OleDbDataAdapter
        Dim cmd11 As New OleDbCommand
        cmd11.Connection = yoldosyaconn30
        ' STOKKODU is filled with the base number, but KAYDET reads only columns 0, 2, 3, 4 and 6
        ' and takes the stock code from H_STOKKODU instead. The VAT rate is the literal '18'.
        cmd11.CommandText = "SELECT ? AS BELGENO,? as STOKKODU,[Ürün Adı] as STOKACIKLAMA,[Adet] AS MIKTAR,[Birim Fiyatı] AS BIRIMFIYAT,[Faturalanacak Tutar] AS TUTAR,'18' AS KDVORANI FROM [Tedarikci_Siparisleri$] "
        cmd11.Parameters.AddWithValue("?", B_FATURANO.Text)
        cmd11.Parameters.AddWithValue("?", B_FATURANO.Text)


        yoldosya2.SelectCommand = cmd11
        Try
            yoldosya2.Fill(ds12, "sheet1")
            liste2.DataSource = ds12
            liste2.DataMember = "sheet1"
        Catch ex As Exception
            MessageBox.Show("Dosya Okunamadı, Dosyanın ismini ve sayfa ismini yanlış yazmış olabilirsiniz.")
        End Try

        ' These counts set the loop bounds in KAYDET, so KAYDET relies on OKU having run first.
        BelgeSayısı.Text = liste.Rows.Count
        HareketSayısı.Text = liste2.Rows.Count

        OKU.Enabled = False

    End Sub

    ''' <summary>
    ''' Rebuilds both staging tables from the grids, one header per liste row and one line per
    ''' liste2 row, with formatted fixed-width text values. Any failed length check stops the save.
    ''' </summary>
    Private Sub KAYDET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KAYDET.Click


        Dim Con As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")
        Dim kmt As New OleDbCommand

        Con.Open()
        kmt.Connection = Con
        ' A save stopped by a check below leaves its rows; saving again starts from empty tables.
        kmt.CommandText = "DELETE FROM DSOFT_SFATURAB"
        kmt.ExecuteNonQuery()
        kmt.CommandText = "DELETE FROM DSOFT_SFATURAH"
        kmt.ExecuteNonQuery()

        Dim ALTISKIONTIPI, ALTISKITUTARI, BILGI1, EXACIKLAMA1, EXACIKLAMA2 As String
        Dim aciklama As String

        Dim BELGENO, BELGENO2, TARIH, TCNO, ADISOYADI, ADRES, EPOSTA, VERGIDAIRESI, VKNO, ACIKLAMA2, GTAYY, GTGUNN As String
        Dim STOKKODU, STOKADI, BIRIM1, KDVORANI, MIKTAR, ISKORAN1, ISKORAN2, ISKORAN3, FIYAT, TUTAR As String
        Dim MIKTAR_SAYI, FIYAT_SAYI As Double
        Dim SAYI As Single
        For i As Integer = 0 To BelgeSayısı.Text - 1
            ' The invoice number is the base text plus the two-digit row index, e.g. base
            ' "TRD05100930-" and row 3 give "TRD05100930-03". Header row i and line row i come from
            ' the same spreadsheet row, so both loops must keep the same order.
            BELGENO = liste.Item(0, i).Value.ToString & String.Format("{0:00}", i)

            If BELGENO = "" Then
            Else
                TARIH = liste.Item(1, i).Value

                ' Mid is 1-based, so "05.10..." gives GTGUNN "05" and GTAYY "10".
                GTAYY = Mid(TARIH, 4, 2)
                GTGUNN = Mid(TARIH, 1, 2)
                ' Written as the Cari Kodu, using the unpadded index, e.g. "TRD05100930-3".
                BELGENO2 = liste.Item(0, i).Value.ToString & i
                ' Column 3 holds the buyer name; it is cut to 30 characters and written to both
                ' Ünvan1 and Ünvan4.
                ADISOYADI = liste.Item(3, i).Value
                ADISOYADI = Mid(ADISOYADI, 1, 30)

                ' This VKN value from B_VKN goes into the TcKimlik column, and the "0" strings
                ' below go into Toplam and Yekün.
                VKNO = liste.Item(2, i).Value.ToString
                EPOSTA = "0"
                VERGIDAIRESI = "0"
                TCNO = "0"
                ADRES = ""
                ADRES = Mid(ADRES, 1, 60)
                ACIKLAMA2 = "İLT.VE TİC.A.Ş.YE TEMNİK EDİLMİŞTİR."
                ACIKLAMA2 = ""
                ACIKLAMA2 = Mid(ACIKLAMA2, 1, 60)


                ' Column 7 is the invoice address, stored in EkAçıklama1 with at most 100
                ' characters.
                EXACIKLAMA1 = liste.Item(7, i).Value
                EXACIKLAMA1 = Mid(EXACIKLAMA1, 1, 100)
                EXACIKLAMA2 = "BU SATIŞ İNTERNET ÜZERİNDEN YAPILMIŞTIR.BORÇ DSM DAN.İLT.VE TİC.AŞ.YE TEMLİK EDİLMİŞTİR."
                EXACIKLAMA2 = Mid(EXACIKLAMA2, 1, 100)
                ' For day 05 and month 10 this starts "G.TARİHİ:0510" followed by the current
                ' year, which comes from the clock and not from TARIH.
                aciklama = "G.TARİHİ:" & GTGUNN & GTAYY & Now.Year & "-TAŞIYAN:SÜRAT KARGO-ÖDEME ŞEKLİ:EFT/HAVALE-ÖDEME ARACI:TRENDYOL"
                aciklama = Mid(aciklama, 1, 100)


                ACIKLAMA2 = Mid(ACIKLAMA2, 1, 60)

                ALTISKIONTIPI = ""
                ALTISKITUTARI = ""
                BILGI1 = ""
                ' The values bind in order: discount type, discount amount, Bilgi1 (ADRES),
                ' Bilgi2, Belge No, Ay, Gün, Cari Kodu, Ünvan1, Ünvan4 and so on. Ünvan2, Ünvan3
                ' and HukukiYapı are literals, which leaves 17 placeholders to match the 17-item
                ' array.
                kmt.CommandText = "insert into DSOFT_SFATURAB ([1 Alt İskonto Tipi],[1 Alt İskonto Tutarı],[Bilgi1],[Bilgi2],[Belge No],[Ay],[Gün],[Cari Kodu],[Ünvan1],[Ünvan2],[Ünvan3],[Ünvan4],[TcKimlik],[Toplam],[Yekün],[EkAçıklama1],[EkAçıklama2],[EkAçıklama3],[HukukiYapı],[Boşluk2]) VALUES (?,?,?,?,?,?,?,?,?,'.','.',?,?,?,?,?,?,?,'G',?)"
                kmt.Parameters.Clear()
                For Each deger As String In New String() {ALTISKIONTIPI, ALTISKITUTARI, ADRES, ACIKLAMA2, BELGENO, GTAYY, GTGUNN, BELGENO2, ADISOYADI, ADISOYADI, VKNO, EPOSTA, VERGIDAIRESI, EXACIKLAMA1, EXACIKLAMA2, aciklama, BILGI1}
                    ' Nothing becomes an empty string, so every placeholder gets a value.
                    kmt.Parameters.AddWithValue("?", If(deger, ""))
                Next
                kmt.ExecuteNonQuery()

                ' Refresh repaints the label inside the loop so progress is visible.
                ISLEM1.Text = BELGENO
                ISLEM1.Refresh()
            End If
        Next i

        'BELGE HAREKETLERİ ARASINDA DÖNGÜ
        For i As Integer = 0 To HareketSayısı.Text - 1
            ' Lines use the same base plus index, so line i belongs to the header built from row
            ' i.
            BELGENO = liste2.Item(0, i).Value.ToString & String.Format("{0:00}", i)

            If BELGENO = "" Then
            Else

                ' Every line gets the same stock code, taken from the H_STOKKODU box.
                STOKKODU = H_STOKKODU.Text
                STOKADI = liste2.Item(2, i).Value.ToString
                ' Apostrophes become spaces before the name is cut to 50 characters.
                STOKADI = STOKADI.Replace("'", " ")
                STOKADI = Mid(STOKADI, 1, 50)
                BIRIM1 = "AD"
                BIRIM1 = Mid(BIRIM1, 1, 2)

                ' The comparisons below parse the string with the current culture. Under a culture
                ' with comma decimals and dot grouping, 1234 becomes "1.234,0000", then gets four
                ' spaces, and removing the "." gives "    1234,0000", which is 13 characters.
                MIKTAR = liste2.Item(3, i).Value
                MIKTAR_SAYI = MIKTAR
                SAYI = MIKTAR
                MIKTAR = SAYI.ToString("N4")
                ' The ranges do not overlap and the padding is only spaces, so at most one line
                ' applies. Negative values and values of 100000 or more are not padded.
                If MIKTAR >= 0 And MIKTAR < 1 Then MIKTAR = "       " & MIKTAR
                If MIKTAR >= 1 And MIKTAR < 10 Then MIKTAR = "       " & MIKTAR
                If MIKTAR >= 10 And MIKTAR < 100 Then MIKTAR = "      " & MIKTAR
                If MIKTAR >= 100 And MIKTAR < 1000 Then MIKTAR = "     " & MIKTAR
                If MIKTAR >= 1000 And MIKTAR < 10000 Then MIKTAR = "    " & MIKTAR
                If MIKTAR >= 10000 And MIKTAR < 100000 Then MIKTAR = "   " & MIKTAR
                MIKTAR = MIKTAR.Replace(".", "")

                FIYAT = liste2.Item(4, i).Value
                FIYAT = FIYAT.Replace(".", ",")
                ' Dividing by 1.18 removes the 18% VAT, so a price of 118 becomes 100. The value
                ' then passes through a Single, which keeps about seven significant digits.
                FIYAT = FIYAT / 1.18
                FIYAT_SAYI = FIYAT
                SAYI = FIYAT
                ' For 100, "100,000000" gets nine spaces; dropping the grouping dots and turning
                ' the comma into a dot gives "         100.000000", which is 19 characters and
                ' exactly the limit.
                FIYAT = SAYI.ToString("N6")
                If FIYAT >= 0 And FIYAT < 1 Then FIYAT = "           " & FIYAT
                If FIYAT >= 1 And FIYAT < 10 Then FIYAT = "           " & FIYAT
                If FIYAT >= 10 And FIYAT < 100 Then FIYAT = "          " & FIYAT
                If FIYAT >= 100 And FIYAT < 1000 Then FIYAT = "         " & FIYAT
                If FIYAT >= 1000 And FIYAT < 10000 Then FIYAT = "        " & FIYAT
                If FIYAT >= 10000 And FIYAT < 100000 Then FIYAT = "       " & FIYAT
                FIYAT = FIYAT.Replace(".", "")
                FIYAT = FIYAT.Replace(",", ".")

                ' The total uses the Double values, so 100 net × 2 gives "200,00" with 13 leading
                ' spaces. Unlike MIKTAR and FIYAT, TUTAR keeps the culture's separators.
                TUTAR = FIYAT_SAYI * MIKTAR_SAYI
                SAYI = TUTAR
                TUTAR = SAYI.ToString("N2")
                If TUTAR >= 0 And TUTAR < 1 Then TUTAR = "               " & TUTAR
                If TUTAR >= 1 And TUTAR < 10 Then TUTAR = "               " & TUTAR
                If TUTAR >= 10 And TUTAR < 100 Then TUTAR = "              " & TUTAR
                If TUTAR >= 100 And TUTAR < 1000 Then TUTAR = "             " & TUTAR
                If TUTAR >= 1000 And TUTAR < 10000 Then TUTAR = "           " & TUTAR
                If TUTAR >= 10000 And TUTAR < 100000 Then TUTAR = "          " & TUTAR

                ' Column 6 is the literal "18", which becomes "18.0" and fits the four-character
                ' check.
                KDVORANI = liste2.Item(6, i).Value
                KDVORANI &= ".0"

                ' All three discount rates are zero, formatted with two decimals.
                ISKORAN1 = "0"
                SAYI = ISKORAN1
                ISKORAN1 = SAYI.ToString("N2")
                ISKORAN2 = "0"
                SAYI = ISKORAN2
                ISKORAN2 = SAYI.ToString("N2")
                ISKORAN3 = "0"
                SAYI = ISKORAN3
                ISKORAN3 = SAYI.ToString("N2")


                ISLEM1.Text = BELGENO
                ISLEM2.Text = STOKKODU
                ' Showing TUTAR's length helps trace a failed Tutar length check.
                ISLEM3.Text = TUTAR.Length
                ISLEM4.Text = TUTAR


                ' Any length check failing ends the whole save, and rows already inserted stay in
                ' the staging tables until the next save.
                If TUTAR.Length > 19 Then
                    MsgBox(BELGENO & "  " & STOKKODU & "  " & "işlem yapılamadı.Tutar uzunluğu hatalı")
                    Con.Close()
                    Exit Sub
                End If
                If FIYAT.Length > 19 Then
                    MsgBox(BELGENO & "  " & STOKKODU & "-" & FIYAT & "  " & "işlem yapılamadı.Fiyat uzunluğu hatalı" & "(" & FIYAT.Length & ")")
                    Con.Close()
                    Exit Sub
                End If
                If KDVORANI.Length > 4 Then
                    MsgBox(BELGENO & "  " & STOKKODU & "  " & "işlem yapılamadı.Kdv uzunluğu hatalı")
                    Con.Close()
                    Exit Sub
                End If
                If BIRIM1.Length > 2 Then
                    MsgBox(BELGENO & "  " & STOKKODU & "  " & "işlem yapılamadı.Birim uzunluğu hatalı")
                    Con.Close()
                    Exit Sub
                End If
                If MIKTAR.Length > 13 Then
                    MsgBox(BELGENO & "  " & STOKKODU & "  " & "işlem yapılamadı.Miktar uzunluğu hatalı")
                    Con.Close()
                    Exit Sub
                End If

                ' Negative totals are parsed as numbers and skipped without an insert.
                If TUTAR < 0 Then
                Else
                    kmt.CommandText = "insert into DSOFT_SFATURAH (BelgeNo,StokKodu,StokAdı,1Birim,Miktar1,Fiyat,Tutar,KdvOranı,1İskontoOranı,2İskontoOranı,3İskontoOranı) VALUES (?,?,?,?,?,?,?,?,?,?,?)"
                    kmt.Parameters.Clear()
                    For Each deger As String In New String() {BELGENO, STOKKODU, STOKADI, BIRIM1, MIKTAR, FIYAT, TUTAR, KDVORANI, ISKORAN1, ISKORAN2, ISKORAN3}
                        kmt.Parameters.AddWithValue("?", If(deger, ""))
                    Next
                    kmt.ExecuteNonQuery()
                End If

            End If
        Next i
        Con.Close()
        MsgBox("Kayıt işlemi yapıldı.")
        ' The button is disabled only when the whole save finishes; after an early exit it stays
        ' enabled so the save can be run again.
        KAYDET.Enabled = False


    End Sub


    'KAYDETME İŞLEMİ YAPILDIKTAN SONRA DATASOFT TABLOLARININ DÖNÜŞTÜRÜLECEĞİ SEKME
    Private Sub DONUSTUR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DONUSTUR.Click

        ' AKTAR later moves C:\EFATURA\FATURA.TXT, and nothing in this form writes that file, so
        ' it has to exist before AKTAR runs.
        Process.Start("MSACCESS.EXE", "C:\EFATURA\EFATURA.mdb")
        DONUSTUR.Enabled = False
    End Sub

    'DATASOFT'A AKTARILACAK
    Private Sub AKTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AKTAR.Click
        ' With these fixed values the import file becomes C:\DSOFT70\DATATS21\FTR21001.TXT.
        Dim dsoftpath As String = "C:\DSOFT70"
        Dim donem As String = "21"
        Dim firmano As String = "001"
        Dim path As String = "C:\DSOFT70\DATATS21"
        Dim strShellCommand1 As String
        ' MoveFile without overwrite fails if an FTR21001.TXT is still left in the target folder.
        My.Computer.FileSystem.MoveFile("C:\EFATURA\FATURA.TXT", dsoftpath & "\DATATS" & donem & "\FTR" & donem & firmano & ".TXT")
        strShellCommand1 = dsoftpath & "\Dsoftw " & dsoftpath & "\" & "onln16ft 16" & donem & firmano & "SE000099990000000099999999SFTR" & donem & firmano & ".txt 0000000000000000 ZZZZZZZZZZZZZZZZ " & path
        If MEVCUTLARIDEGISTIR.Checked = True Then
            ' When the checkbox is set, only the "SE" segment of the argument string changes, to
            ' "SD"; the rest of the command stays the same.
            strShellCommand1 = dsoftpath & "\Dsoftw " & dsoftpath & "\" & "onln16ft 16" & donem & firmano & "SD000099990000000099999999SFTR" & donem & firmano & ".txt 0000000000000000 ZZZZZZZZZZZZZZZZ " & path
        End If
        ' Wait is True: the import reads the file deleted below.
        Shell(strShellCommand1, AppWinStyle.NormalFocus, True)

        My.Computer.FileSystem.DeleteFile(dsoftpath & "\DATATS" & donem & "\FTR" & donem & firmano & ".TXT")

        MsgBox(" Aktarım Tamamlandı.", MsgBoxStyle.Information, "Datasoft'a Aktar")
        AKTAR.Enabled = False

    End Sub
    Private Sub ÇIKIŞ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÇIKIŞ.Click
        ' Shows the giris form again before closing this one.
        giris.Show()
        Me.Close()
    End Sub
End Class
End Namespace
