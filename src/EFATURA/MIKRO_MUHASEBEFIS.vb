' Imports an Excel sheet of sales rows into a grid and turns each row into balanced accounting
' voucher lines in the MIKROFIS Access table. OKU_Click empties three tables in EFATURA.mdb, fills
' ds1 from the chosen workbook and sheet, binds it to the liste grid and stores the row count in
' BelgeSayısı. KAYDET_Click relies on that count: it empties MIKROFIS, walks the grid rows and
' writes five lines per row through FisKomutunuHazirla, which fills a positional parameterised
' INSERT. Voucher numbers start at SONFISNO1 and rise by one per row.
Option Explicit On
Imports System.Data.OleDb
Namespace EFATURA
Public Class MIKRO_MUHASEBEFIS
    ''' <summary>
    ''' Holds the worksheet rows under a table named after the sheet text; the grid reads from it
    ''' and KAYDET_Click reads back through the grid.
    ''' </summary>
    Dim ds1 As New DataSet
    Dim ds2 As New DataSet
    Dim ds22 As New DataSet


    Private Sub OKU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKU.Click
        Dim adapter As OleDbDataAdapter
        Dim command As OleDbCommand
        Dim con1 As OleDbConnection
        ' Tables are emptied before the sheet is read, so each import starts from empty
        ' DSOFT_SFATURAB, DSOFT_SFATURAH and SIRALA tables.
        Dim connection As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\EFATURA.mdb")
        Dim command2 As OleDbCommand = New OleDbCommand
        connection.Open()
        command2.Connection = connection
        command2.CommandText = "DELETE FROM DSOFT_SFATURAB"
        command2.ExecuteNonQuery()
        command2.CommandText = "DELETE FROM DSOFT_SFATURAH"
        command2.ExecuteNonQuery()
        command2.CommandText = "DELETE FROM SIRALA"
        command2.ExecuteNonQuery()
        connection.Close()


        Dim DosyaYolu, SayfaAdı, bağlantıyolu As String
        DosyaYolu = SEC11.Text
        SayfaAdı = SEC12.Text
        ' Jet opens the workbook as a data source, and each worksheet is addressed as a table
        ' whose name ends in "$".
        bağlantıyolu = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DosyaYolu & ";Extended Properties=Excel 8.0;"
        con1 = New OleDbConnection(bağlantıyolu)
        adapter = New OleDbDataAdapter
        command = New OleDbCommand
        command.Connection = con1
        ' Any "]" is stripped so a typed sheet name cannot close the bracketed identifier early;
        ' for example "Sayfa1" becomes [Sayfa1$].
        command.CommandText = "SELECT * FROM [" & SayfaAdı.Replace("]", "") & "$]"
        adapter.SelectCommand = command
        Try
            ' Fill opens and closes con1 by itself. The DataSet table and the grid's DataMember
            ' both use the sheet text as typed, so the two names match.
            adapter.Fill(ds1, SayfaAdı)
            liste.DataSource = ds1
            liste.DataMember = SayfaAdı
        Catch ex As Exception
            ' Every failure, whether a wrong path, a wrong sheet or a locked file, ends here. OKU
            ' stays enabled, so the user can correct the text and retry.
            MessageBox.Show("Dosya Okunamadı, Dosyanın ismini ve sayfa ismini yanlış yazmış olabilirsiniz.")
            Exit Sub
        End Try

        ' Both counters show the grid row count, and KAYDET_Click uses BelgeSayısı as its loop
        ' bound.
        BelgeSayısı.Text = liste.Rows.Count
        HareketSayısı.Text = liste.Rows.Count

        ' Disabling OKU stops a second Fill into the same ds1 table, which would append the rows
        ' again.
        OKU.Enabled = False
        OKU.BackColor = Color.Gray

    End Sub

    Private Sub KAYDET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KAYDET.Click
        Dim command As OleDbCommand

        Dim con1 As OleDbConnection
        ' MIKROFIS is wiped at the start of every save, so the table holds only the rows written
        ' by this run.
        con1 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\EFATURA\MIKROFIS.mdb")
        command = New OleDbCommand
        con1.Open()
        command.Connection = con1
        command.CommandText = "DELETE FROM MIKROFIS"
        command.ExecuteNonQuery()
        con1.Close()

        Dim no, fistarih, fishesapkodu, fisbelgeno, fiscarikodu, fisborc, fisbelgetipi, fisalacak, fisodemetipi As String
        Dim FİŞAÇIKLAMA, ACIKLAMA As String
        Dim fisnosayac, i, say As Integer

        ' Both text values are converted implicitly to Integer, so non-numeric text in SONFISNO1
        ' or BelgeSayısı raises an error here.
        fisnosayac = SONFISNO1.Text
        say = BelgeSayısı.Text - 1

        ' The loop visits rows 0 to BelgeSayısı−1 by index. The grid's columns are used by
        ' position: 0 date, 4 account suffix, 8 amount, 9 payment type, 12 tracking number, 13
        ' status, 14 series, and 3 and 6 for the description.
        For i = 0 To say

            ACIKLAMA = liste.Item(13, i).Value
            ' Only the five listed status texts are accepted. An unknown status stops the loop,
            ' but lines already inserted for earlier rows stay in MIKROFIS.
            If ACIKLAMA = "Bn.  Satış" Or ACIKLAMA = "Bay. Satış" Or ACIKLAMA = "Açık Satış" Or ACIKLAMA = "İptal" Or ACIKLAMA = "A.İade" Then
            Else
                MsgBox("Excel dosyasındaki DURUM alanındaki veri yanlış veya sistemdekinden farklı.Hatalı Durum:" & ACIKLAMA)
                Exit Sub
            End If

            'SATIŞ İŞLEMLERİNİN ÇALIŞMA MANTIĞI
            '120 TİCARİ ALACAK CARİ HESAP

            If ACIKLAMA = "Bn.  Satış" Or ACIKLAMA = "Bay. Satış" Or ACIKLAMA = "Açık Satış" Then
                ' All five lines of one row share this voucher number, because fisnosayac changes
                ' only at the end of the loop body.
                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                ' Keeps the first ten characters of the cell text, so a value such as "15.03.2021
                ' 00:00:00" is cut to its date part.
                fistarih = Mid(fistarih, 1, 10)
                ' The customer account is "120." plus column 4, so a cell "0045" gives "120.0045".
                ' The same value also goes into FISCARIKODU.
                fishesapkodu = "120." & liste.Item(4, i).Value.ToString
                fisborc = liste.Item(8, i).Value
                fisalacak = "0"
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                ' All five lines share one description. With tracking number 77, series A, column
                ' 3 value "S12" and column 6 value "08:30", it reads "Tkp:77 Seri:A Sefer ve
                ' Trh:S12 08:30".
                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                'ÖNCE CARİ HESABI KAYIT EDİLECEK ÇÜNKÜ MUHASEBEDE ÜSTTEKİ FATURAYA GELECEK.
                Dim komut8 As New OleDbCommand
                con1.Open()
                komut8.Connection = con1
                FisKomutunuHazirla(komut8, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut8.ExecuteNonQuery()
                con1.Close()

                'MUHASEBE FİŞİ BAŞLANGIÇ KISMI
                '1-Toplam hesabını kaydetmek için parameterden hazırladığım TSATIS değişkeninden ilk hesap kodunu alarak kaydediyorum.
                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                fistarih = Mid(fistarih, 1, 10)
                fishesapkodu = TSATIS.Text
                fisborc = "0"
                fisalacak = liste.Item(8, i).Value
                Dim bolenTopTutar As Double
                ' The gross amount from column 8 is divided by 1.18 and the result is credited to
                ' the TSATIS account. For 118 the credit is 100, and the remainder goes to the
                ' next line. The Double is converted back to text, so values that do not divide
                ' evenly keep full precision, for example 84.7457627118644 for 100.
                bolenTopTutar = fisalacak / 1.18
                fisalacak = bolenTopTutar
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                Dim komut2 As New OleDbCommand
                con1.Open()
                komut2.Connection = con1
                FisKomutunuHazirla(komut2, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut2.ExecuteNonQuery()
                con1.Close()

                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                fistarih = Mid(fistarih, 1, 10)
                fishesapkodu = TSATISKDV.Text
                fisborc = "0"
                fisalacak = liste.Item(8, i).Value
                Dim Bolen, Fark As Double
                Bolen = fisalacak / 1.18
                ' The remainder after the division is credited to TSATISKDV. For 118 this is 18,
                ' so the two credits add back to the gross amount.
                Fark = fisalacak - Bolen
                fisalacak = Fark
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                Dim komut7 As New OleDbCommand
                con1.Open()
                komut7.Connection = con1
                FisKomutunuHazirla(komut7, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut7.ExecuteNonQuery()
                con1.Close()

                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                fistarih = Mid(fistarih, 1, 10)
                ' The three Ifs are independent. A payment type other than "ÖN", "N" or "K"
                ' matches none of them, so fishesapkodu keeps the TSATISKDV value from the line
                ' before.
                If liste.Item(9, i).Value = "ÖN" Then fishesapkodu = TKASA.Text
                If liste.Item(9, i).Value = "N" Then fishesapkodu = TKASA.Text
                If liste.Item(9, i).Value = "K" Then fishesapkodu = TPOS.Text
                ' The full gross amount is debited to cash or POS. Together with the customer
                ' debit, the debits total twice the gross, which matches the credits of net + VAT
                ' + gross.
                fisborc = liste.Item(8, i).Value
                fisalacak = "0"
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                Dim komut3 As New OleDbCommand
                con1.Open()
                komut3.Connection = con1
                FisKomutunuHazirla(komut3, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut3.ExecuteNonQuery()


                ' This fifth line credits the customer account with the gross amount, clearing the
                ' first line's debit. komut3 is reused on the still-open connection, which is
                ' closed only after this insert.
                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                fistarih = Mid(fistarih, 1, 10)
                fishesapkodu = "120." & liste.Item(4, i).Value.ToString
                fisborc = "0"
                fisalacak = liste.Item(8, i).Value
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                ' FisKomutunuHazirla clears the earlier parameters first, so komut3 can run again
                ' with the new values.
                FisKomutunuHazirla(komut3, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut3.ExecuteNonQuery()
                con1.Close()
                ' Refresh repaints the label while the loop keeps the UI thread busy. Without it,
                ' progress would show only after the loop ends.
                İşlem.Text = "FişNo-TakipNo:" & no & "-" & fisbelgeno
                İşlem.Refresh()
            End If



            'İPTAL İŞLEMLERİNİN KOD VE ÇALIŞMA MANTIĞI
            '100 KASA
            '120 TİCARİ ALACAK CARİ HESAP

            '391 ALINAN KDV
            '391.01.001  SATIŞ KDV
            '391.01.002    İPTAL-SATIŞ KDV

            '600 YURT İÇİ SATIŞLAR
            '600.15.001 SATIŞ HESABI
            '610.01.013 İPTAL-SATIŞ HESABI

            If ACIKLAMA = "İptal" Or ACIKLAMA = "A.İade" Then
                ' The first cancellation line credits the customer account with the gross amount,
                ' which is the reverse of a sale's first line.
                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                fistarih = Mid(fistarih, 1, 10)
                fishesapkodu = "120." & liste.Item(4, i).Value.ToString
                fisborc = "0"
                fisalacak = liste.Item(8, i).Value
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                Dim komut5 As New OleDbCommand
                con1.Open()
                komut5.Connection = con1
                FisKomutunuHazirla(komut5, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut5.ExecuteNonQuery()
                con1.Close()


                'MUHASEBE FİŞİ BAŞLANGIÇ KISMI
                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                fistarih = Mid(fistarih, 1, 10)
                ' A cancellation mirrors a sale with debit and credit swapped. The net amount and
                ' VAT are debited to the cancellation accounts, and cash or POS is credited.
                fishesapkodu = TIPTALSATIS.Text
                fisborc = liste.Item(8, i).Value
                Dim bolenTopTutar As Double
                ' Same net split as in a sale. For a gross of 118, the cancellation sales account
                ' is debited 100.
                bolenTopTutar = fisborc / 1.18
                fisborc = bolenTopTutar
                fisalacak = "0"
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                Dim komut91 As New OleDbCommand
                con1.Open()
                komut91.Connection = con1
                FisKomutunuHazirla(komut91, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut91.ExecuteNonQuery()
                con1.Close()

                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                fistarih = Mid(fistarih, 1, 10)
                fishesapkodu = TIPTALKDV.Text
                fisborc = liste.Item(8, i).Value
                Dim bolenTopTutar2, topTutarFark As Double
                bolenTopTutar2 = fisborc / 1.18
                ' The VAT part is debited to TIPTALKDV. For 118 this is 18.
                topTutarFark = fisborc - bolenTopTutar2
                fisborc = topTutarFark
                fisalacak = "0"
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                Dim komut92 As New OleDbCommand
                con1.Open()
                komut92.Connection = con1
                FisKomutunuHazirla(komut92, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut92.ExecuteNonQuery()
                con1.Close()

                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                fistarih = Mid(fistarih, 1, 10)
                ' As in the sale branch, a payment type that matches none of the three codes
                ' leaves the previous account, here TIPTALKDV, in place.
                If liste.Item(9, i).Value = "ÖN" Then fishesapkodu = TKASA.Text
                If liste.Item(9, i).Value = "N" Then fishesapkodu = TKASA.Text
                If liste.Item(9, i).Value = "K" Then fishesapkodu = TPOS.Text
                fisborc = "0"
                ' The gross amount is credited to cash or POS. The fifth line then debits the
                ' customer, so the voucher balances at twice the gross on each side.
                fisalacak = liste.Item(8, i).Value
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                Dim komut31 As New OleDbCommand
                con1.Open()
                komut31.Connection = con1
                FisKomutunuHazirla(komut31, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut31.ExecuteNonQuery()

                no = fisnosayac
                fistarih = liste.Item(0, i).Value
                fistarih = Mid(fistarih, 1, 10)
                fishesapkodu = "120." & liste.Item(4, i).Value.ToString
                fisborc = liste.Item(8, i).Value
                fisalacak = "0"
                fisbelgetipi = liste.Item(13, i).Value
                fisbelgeno = liste.Item(12, i).Value
                fiscarikodu = "120." & liste.Item(4, i).Value.ToString
                fisodemetipi = liste.Item(9, i).Value

                FİŞAÇIKLAMA = "Tkp:" & liste.Item(12, i).Value & " Seri:" & liste.Item(14, i).Value & " Sefer ve Trh:" & liste.Item(3, i).Value & " " & liste.Item(6, i).Value


                ' komut31 is reused after its parameters are cleared, and con1 stays open until
                ' this second insert finishes.
                FisKomutunuHazirla(komut31, no, fistarih, fishesapkodu, fisborc, fisalacak, fisbelgetipi, fisbelgeno, fiscarikodu, fisodemetipi, FİŞAÇIKLAMA)
                komut31.ExecuteNonQuery()
                con1.Close()
                İşlem.Text = "FişNo-TakipNo:" & no & "-" & fisbelgeno
                İşlem.Refresh()
            End If
            ' The number advances once per row. A row whose status passed the check but matched
            ' neither branch would still use up a number, although with the current list both
            ' branches cover all five accepted statuses.
            fisnosayac = fisnosayac + 1
        Next i
        MsgBox("Excel Veri Oluşturma İşlemi Tamamlandı.")
    End Sub

    ''' <summary>
    ''' Values bind to the "?" placeholders by position only, so callers must pass exactly ten
    ''' strings in column order: number, date, account, debit, credit, document type, document
    ''' number, customer account, payment type, description.
    ''' </summary>
    Private Sub FisKomutunuHazirla(ByVal komut As OleDbCommand, ByVal ParamArray degerler() As String)
        komut.CommandText = "insert into MIKROFIS ([FISNO],[FISTARIH],[FISHESAPKODU],[FISBORC],[FISALACAK],[FISBELGETIPI],[FISBELGENO],[FISCARIKODU],[FISODEMETIPI],[FISACIKLAMA]) VALUES (?,?,?,?,?,?,?,?,?,?)"
        ' Clearing the parameters lets the same command be filled again. Without it, a second call
        ' would leave twenty parameters for ten placeholders.
        komut.Parameters.Clear()
        For Each deger As String In degerler
            ' A Nothing value is sent as an empty string rather than as a database null.
            komut.Parameters.AddWithValue("?", If(deger, ""))
        Next
    End Sub


    Private Sub ÇIKIŞ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÇIKIŞ.Click
        ' The form is closed first, and then giris is shown.
        Me.Close()
        giris.Show()
    End Sub


    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' The sheet name is read from SEC12 only when OKU is clicked, so editing it needs no handling
    ''' here.
    ''' </summary>
    Private Sub SEC12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SEC12.TextChanged

    End Sub
End Class
End Namespace
