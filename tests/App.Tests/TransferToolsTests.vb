Imports System.IO

' The MC, Micros, Mikro and Trendyol tools' jobs on the sample data of
' stubs/Jet/make-sample-data-more.sh, in the working folder of SampleFolder (JetForm1Tests.vb).
Public Class TransferToolsTests
    ''' <summary>
    ''' Purchase-side and general tools stage into EFATURA.mdb; the Micros sales tool stages into
    ''' EFATURA_SATIS.mdb.
    ''' </summary>
    Private Const Staging = "C:\EFATURA\EFATURA.mdb"
    Private Const StagingSatis = "C:\EFATURA\EFATURA_SATIS.mdb"

    ''' <summary>
    ''' The New constraint creates a fresh form rather than the My.Forms default instance. Buttons
    ''' are pressed in the given order. With no buttons the form is only shown, so a test can set
    ''' controls such as MEVCUTLARIDEGISTIR before pressing.
    ''' </summary>
    Private Shared Function Ran(Of T As {Form, New})(ParamArray buttons As String()) As T
        Dim form As New T()
        form.Show()
        For Each button In buttons
            JetForm1Tests.Press(form, button)
        Next
        Return form
    End Function

    ''' <summary>
    ''' The cells of one grid row are joined with "|" over every column. An empty cell joins as
    ''' nothing, which gives the "||" runs in the expected strings.
    ''' </summary>
    Private Shared Function Cells(grid As DataGridView, row As Integer) As String
        Return String.Join("|", Enumerable.Range(0, grid.ColumnCount).Select(Function(c) grid.Item(c, row).Value))
    End Function

    ' Four-digit quantities, prices and totals keep their field widths: the first line gets quantity 1200 and
    ' price 2.50, the second price 1250.75, then KAYDET.
    Private Shared Sub SaveFourDigitValues(form As Form, lines As DataGridView, quantityColumn As Integer, priceColumn As Integer)
        ' The quantity goes in as a number and the prices as text with a point decimal, the form
        ' in which the tools' grids are checked.
        lines.Item(quantityColumn, 0).Value = 1200
        lines.Item(priceColumn, 0).Value = "2.50"
        lines.Item(priceColumn, 1).Value = "1250.75"
        ' The form is closed after saving, so the asserts read only the databases and the Messages
        ' list.
        JetForm1Tests.Press(form, "KAYDET")
        form.Close()
    End Sub

    <Fact>
    Public Sub McOkuClearsMcMdbAndImportsTheXmlExport()
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.MC_ALIS)("OKU")
            ' OKU first reports that it cleared the tool's own .mdb, then that the XML export has
            ' been imported.
            Assert.Equal({"Hafıza Temizlendi.", " VERİLERİ OKUMA TAMAMLANDI."}, data.Messages)
            ' Two invoices with four lines between them are read.
            Assert.Equal({"2", "4"}, {form.BelgeSayısı.Text, form.HareketSayısı.Text})
            Assert.Equal("MCA2021000101|1|20210224|320 01 005|ANADOLU GIDA SANAYİ VE TİCARET ANONİM ŞİRKETİ|ÇANKAYA|0680012345|" &
                         "ATATÜRK BLV. NO:1|ANKARA|236|36|200|TL||12345678901", Cells(form.liste, 0))
            ' This third line has no stock code; KAYDET later stages it as KODSUZ and warns about
            ' it.
            Assert.Equal("MCA2021000102|1|KG|8|0|01||DOMATES||0|1.6|21,6|8.00|2,5", Cells(form.liste2, 2))
            ' The tool's own TransferDate table keeps the single row imported from the export.
            Assert.Equal({"MCA2021000101|20210224|MC|236"}, data.Rows("C:\EFATURA\MC.mdb", "SELECT * FROM TransferDate"))
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub McKaydetStagesHeadersAndLinesWithoutTheNegativeOne()
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.MC_ALIS)("OKU")
            ' In MC's line grid, column 13 holds the quantity and column 12 the price.
            SaveFourDigitValues(form, form.liste2, 13, 12)
            ' Skip(2) passes over OKU's two messages, leaving the warning about the line with no
            ' stock code and then the success message.
            Assert.Equal({"Stok kodu MC programında yazılmayan ürün bulundu.Kodu tanımlayıp tekrar aktarmanızı öneririz.STOK=DOMATES",
                          "Kayıt işlemi yapıldı."}, data.Messages.Skip(2))
            ' The grid shows the full title, but Ünvan1 and Ünvan4 hold it shortened to "ANADOLU
            ' GIDA SANAYİ VE TİCARET". Ünvan2 and Ünvan3 hold ".", and the header totals are 0.
            Assert.Equal({"MCA2021000101|02|24|320 01 005|ANADOLU GIDA SANAYİ VE TİCARET|.|.|ANADOLU GIDA SANAYİ VE TİCARET|12345678901|G|0|0",
                          "MCA2021000102|03|05|320 01 007|DENİZ ZİRAAT|.|.|DENİZ ZİRAAT||G|0|0"},
                         data.Rows(Staging, "SELECT [Belge No],Ay,Gün,[Cari Kodu],Ünvan1,Ünvan2,Ünvan3,Ünvan4,TcKimlik,HukukiYapı,Toplam,Yekün FROM DSOFT_SFATURAB"))
            ' Four lines were read, but three are staged here. Totals are recomputed with a dot
            ' thousands separator: 1200 × 2.50 = 3.000,00 and 2 × 1250.75 = 2.501,50. The spaces
            ' inside "UN  TİP 1  " are kept.
            Assert.Equal({"MCA2021000101|15300001|AYÇİÇEK YAĞI 5 LT|AD|    1200,0000|           2.500000|           3.000,00|18.0|0,00|0,00|0,00",
                          "MCA2021000101|15300002|UN  TİP 1  |KG|       2,0000|        1250.750000|           2.501,50|8.0|0,00|0,00|0,00",
                          "MCA2021000102|KODSUZ|DOMATES|KG|       2,5000|           8.000000|              20,00|8.0|0,00|0,00|0,00"},
                         data.Rows(Staging, "SELECT * FROM DSOFT_SFATURAH"))
        End Using
    End Sub

    ' A save stopped by a field check (rate 0.5) and pressed again stages its rows once.
    <Fact>
    Public Sub McKaydetAgainAfterAStoppedSaveStagesEachRowOnce()
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.MC_ALIS)("OKU")
            ' A VAT rate of "0.5" fails the rate-length check on MCA2021000101's second line. The
            ' same message is expected twice below, once for each KAYDET press.
            form.liste2.Item(3, 1).Value = "0.5"
            JetForm1Tests.Press(form, "KAYDET")
            JetForm1Tests.Press(form, "KAYDET")
            form.Close()
            Assert.Equal(Enumerable.Repeat("MCA2021000101  15300002  işlem yapılamadı.Kdv uzunluğu hatalı", 2), data.Messages.Skip(2))
            ' After two stopped saves each header is staged once, and only the line before the
            ' failing one (15300001) is staged.
            Assert.Equal({"MCA2021000101", "MCA2021000102"}, data.Rows(Staging, "SELECT [Belge No] FROM DSOFT_SFATURAB"))
            Assert.Equal({"15300001"}, data.Rows(Staging, "SELECT StokKodu FROM DSOFT_SFATURAH"))
        End Using
    End Sub

    <Fact>
    Public Sub McDonusturOpensTheStagingDatabaseInAccess()
        Using data As New SampleFolder()
            ' DONUSTUR only starts Access on the staging file, so the form is closed at once.
            Ran(Of Global.EFATURA.MC_ALIS)("DONUSTUR").Close()
            Assert.Contains("MSACCESS.EXE C:EFATURAEFATURA.mdb", JetForm1Tests.Logged())
        End Using
    End Sub

    <Theory>
    <InlineData(False, "FE")>
    <InlineData(True, "FD")>
    Public Sub McAktarMovesTheExportToZAndStartsThePurchaseImport(replace As Boolean, command As String)
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.MC_ALIS)()
            form.MEVCUTLARIDEGISTIR.Checked = replace
            JetForm1Tests.Press(form, "AKTAR")
            form.Close()
            Assert.False(File.Exists("C:\EFATURA\FATURA.TXT"))
            ' MC's import runs from Z:\DSOFT70 with company code 049, and its file name starts
            ' with AFTR where the sales tools use SFTR.
            Assert.Contains("Dsoftw Z:\DSOFT70\onln16ft 1621049" & command & "000099990000000099999999AFTR21049.txt 0000000000000000 ZZZZZZZZZZZZZZZZ Z:\DSOFT70\DATATS21 (3 lines read)", JetForm1Tests.Logged())
            Assert.Equal({" Aktarım Tamamlandı."}, data.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub MicrosOkuClearsMicrosMdbAndImportsTheXmlExport()
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.MICROS_SATIS)("OKU")
            Assert.Equal({"Hafıza Temizlendi.", " VERİLERİ OKUMA TAMAMLANDI."}, data.Messages)
            Assert.Equal({"2", "3"}, {form.BelgeSayısı.Text, form.HareketSayısı.Text})
            ' Row 1 is the second invoice. It has no customer code, which KAYDET later fills with
            ' the default account.
            Assert.Equal("MIC0002|8|20210224||MASA 7 PERAKENDE|||||24,3|1,8|22,5|TL||", Cells(form.liste, 1))
            Assert.Equal("MIC0001|2|AD|18|0|1001|12|AHMET|4|1|I05|AYRAN|İÇECEK|0|18|117|7.50|13", Cells(form.liste2, 1))
            ' SafeFiche keeps one row, imported with the rest of the export into Micros.mdb.
            Assert.Equal({"MIC0001|20210224|KASA|354"}, data.Rows("C:\EFATURA\Micros.mdb", "SELECT * FROM SafeFiche"))
            ' Micros OKU empties the sales staging database, not EFATURA.mdb.
            Assert.Empty(data.Rows(StagingSatis, "SELECT * FROM DSOFT_SFATURAB"))
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MicrosKaydetStagesSalesWithTheDefaultAccount()
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.MICROS_SATIS)("OKU")
            ' In the Micros line grid, column 17 holds the quantity and column 16 the price.
            SaveFourDigitValues(form, form.liste2, 17, 16)
            Assert.Equal({"Stok kodu Micros programında yazılmayan ürün bulundu.Kodu tanımlayıp tekrar aktarmanızı öneririz.STOK=GÜNÜN ÇORBASI",
                          "Kayıt işlemi yapıldı."}, data.Messages.Skip(2))
            ' MIC0002 has no customer code in the grid and is staged with account 120 0 000.
            Assert.Equal({"MIC0001|02|24|120 05 001|YILDIZ OTELCİLİK LTD. ŞTİ.", "MIC0002|02|24|120 0 000|MASA 7 PERAKENDE"},
                         data.Rows(StagingSatis, "SELECT [Belge No],Ay,Gün,[Cari Kodu],Ünvan1 FROM DSOFT_SFATURAB"))
            ' The total is quantity × price, for example 13 × 1250.75 = 16.259,75. A line with no
            ' stock code is staged as KODSUZ.
            Assert.Equal({"MIC0001|M01|IZGARA KÖFTE|PR|    1200,0000|           2.500000|           3.000,00|8.0|0,00|0,00|0,00",
                          "MIC0001|I05|AYRAN|AD|      13,0000|        1250.750000|          16.259,75|18.0|0,00|0,00|0,00",
                          "MIC0002|KODSUZ|GÜNÜN ÇORBASI|PR|       1,0000|          22.500000|              22,50|8.0|0,00|0,00|0,00"},
                         data.Rows(StagingSatis, "SELECT * FROM DSOFT_SFATURAH"))
        End Using
    End Sub

    <Fact>
    Public Sub MicrosDonusturOpensTheSalesStagingDatabaseInAccess()
        Using data As New SampleFolder()
            Ran(Of Global.EFATURA.MICROS_SATIS)("DONUSTUR").Close()
            Assert.Contains("MSACCESS.EXE C:EFATURAEFATURA_SATIS.mdb", JetForm1Tests.Logged())
        End Using
    End Sub

    <Theory>
    <InlineData(False, "FE")>
    <InlineData(True, "FD")>
    Public Sub MicrosAktarMovesTheExportAndStartsTheSalesImport(replace As Boolean, command As String)
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.MICROS_SATIS)()
            form.MEVCUTLARIDEGISTIR.Checked = replace
            JetForm1Tests.Press(form, "AKTAR")
            form.Close()
            Assert.False(File.Exists("C:\EFATURA\FATURA.TXT"))
            Assert.Contains("Dsoftw z:\DSOFT70\onln16ft 1621049" & command & "000099990000000099999999SFTR21049.txt 0000000000000000 ZZZZZZZZZZZZZZZZ z:\DSOFT70\DATATS21 (3 lines read)", JetForm1Tests.Logged())
            Assert.Equal({" Aktarım Tamamlandı."}, data.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub MikroOkuReadsTheSheetAndClearsStaging()
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.MIKRO_MUHASEBEFIS)("OKU")
            Assert.Equal({"3", "3"}, {form.BelgeSayısı.Text, form.HareketSayısı.Text})
            ' The date comes from a date cell of the sheet and is shown with the dd.MM.yyyy
            ' pattern set at start-up, with its time part.
            Assert.Equal("06.07.2019 00:00:00|MERKEZ|ANK-İZM|S205|0003|ZEYNEP KAYA|14:00|7|59|ÖN|VELİ|T2|TKP0990|İptal|B", Cells(form.liste, 2))
            Assert.Empty(data.Rows(Staging, "SELECT * FROM DSOFT_SFATURAB"))
            form.Close()
        End Using
    End Sub

    ' Every sheet row gets its own fiş: a sale debits the customer and cash/POS and credits sales,
    ' VAT and the customer; a cancellation is the mirror on the cancellation accounts.
    <Fact>
    Public Sub MikroKaydetPostsFiveBalancedLinesPerRow()
        Using data As New SampleFolder()
            ' OKU and KAYDET are pressed in order, then the form is closed before the asserts.
            Ran(Of Global.EFATURA.MIKRO_MUHASEBEFIS)("OKU", "KAYDET").Close()
            Assert.Equal({"Excel Veri Oluşturma İşlemi Tamamlandı."}, data.Messages)
            ' Each row gives five lines under its FISNO, and the debits equal the credits: for
            ' 1000, 118 + 118 against 100 + 18 + 118. Row 1002 is a cancellation, with its debits
            ' and credits swapped onto accounts 610 and 391.01.002. The query turns comma decimals
            ' into points and rounds, so the amounts compare as numbers.
            Assert.Equal({
                "1000|05.07.2019|120.0001|118|0", "1000|05.07.2019|600.15.001|0|100", "1000|05.07.2019|391.01.001|0|18",
                "1000|05.07.2019|100.01.001|118|0", "1000|05.07.2019|120.0001|0|118",
                "1001|05.07.2019|120.0002|236|0", "1001|05.07.2019|600.15.001|0|200", "1001|05.07.2019|391.01.001|0|36",
                "1001|05.07.2019|108.01.003|236|0", "1001|05.07.2019|120.0002|0|236",
                "1002|06.07.2019|120.0003|0|59", "1002|06.07.2019|610.01.013|50|0", "1002|06.07.2019|391.01.002|9|0",
                "1002|06.07.2019|100.01.001|0|59", "1002|06.07.2019|120.0003|59|0"},
                data.Rows("C:\EFATURA\MIKROFIS.mdb", "SELECT FISNO,FISTARIH,FISHESAPKODU,
                    round(replace(FISBORC,',','.'),6),round(replace(FISALACAK,',','.'),6) FROM MIKROFIS"))
            ' Grouping by description gives one group of five for the 1002 slip, which shows that
            ' all five lines carry the same document type, number, account, payment type and
            ' description.
            Assert.Equal({"5|İptal|TKP0990|120.0003|ÖN|Tkp:TKP0990 Seri:B Sefer ve Trh:S205 14:00"},
                         data.Rows("C:\EFATURA\MIKROFIS.mdb", "SELECT count(*),FISBELGETIPI,FISBELGENO,FISCARIKODU,FISODEMETIPI,FISACIKLAMA
                             FROM MIKROFIS WHERE FISNO='1002' GROUP BY FISACIKLAMA"))
        End Using
    End Sub

    <Fact>
    Public Sub MikroKaydetStopsAtAnUnknownStatus()
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.MIKRO_MUHASEBEFIS)("OKU")
            ' Column 13 is the status. "Satış" is not one the tool accepts, so KAYDET stops at row
            ' 1 and row 0's slip (1000) is the only one posted.
            form.liste.Item(13, 1).Value = "Satış"
            JetForm1Tests.Press(form, "KAYDET")
            Assert.Equal({"Excel dosyasındaki DURUM alanındaki veri yanlış veya sistemdekinden farklı.Hatalı Durum:Satış"}, data.Messages)
            Assert.Equal({"1000|5"}, data.Rows("C:\EFATURA\MIKROFIS.mdb", "SELECT FISNO,count(*) FROM MIKROFIS GROUP BY FISNO"))
            form.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The invoice number prefix, date and tax number are typed before OKU because OKU copies them
    ''' into every order it reads.
    ''' </summary>
    Private Shared Function Typed() As Global.EFATURA.TRENDYOL
        Dim form = Ran(Of Global.EFATURA.TRENDYOL)()
        form.B_FATURANO.Text = "TRD0507930-"
        form.B_TARIH.Text = "05.07.2019"
        form.B_VKN.Text = "1234567890"
        JetForm1Tests.Press(form, "OKU")
        Return form
    End Function

    <Fact>
    Public Sub TrendyolOkuReadsOrdersWithTheTypedNumberDateAndVkn()
        Using data As New SampleFolder()
            Dim form = Typed()
            Assert.Equal({"2", "2"}, {form.BelgeSayısı.Text, form.HareketSayısı.Text})
            Assert.Equal("TRD0507930-|05.07.2019|1234567890|ELİF ŞAHİN|1234567890|ELİF ŞAHİN||MODA CAD. 12 KADIKÖY İSTANBUL||", Cells(form.liste, 0))
            ' Each line carries the typed prefix as its document number. Prices are still the
            ' gross sheet values here.
            Assert.Equal("TRD0507930-|TRD0507930-|TERMOS 1 LT|1|59,9|59,9|18", Cells(form.liste2, 1))
            Assert.Empty(data.Rows(Staging, "SELECT * FROM DSOFT_SFATURAB"))
            form.Close()
        End Using
    End Sub

    ' As for MC, four-digit values keep their field widths.
    <Fact>
    Public Sub TrendyolKaydetStagesOneInvoicePerOrderAtNetPrices()
        Using data As New SampleFolder()
            Dim form = Typed()
            ' Prices are typed with comma decimals. The staged prices are net of 18% VAT: 2,95 /
            ' 1.18 = 2.50 and 1475,885 / 1.18 = 1250.75, and the total is 1200 × 2.50 = 3.000,00.
            form.liste2.Item(3, 0).Value = 1200
            form.liste2.Item(4, 0).Value = "2,95"
            form.liste2.Item(4, 1).Value = "1475,885"
            JetForm1Tests.Press(form, "KAYDET")
            form.Close()
            Assert.Equal({"Kayıt işlemi yapıldı."}, data.Messages)
            ' The shipping date comes from the typed 05.07 plus the current year, so the expected
            ' text is built with Now.Year.
            Dim common = "|BU SATIŞ İNTERNET ÜZERİNDEN YAPILMIŞTIR.BORÇ DSM DAN.İLT.VE TİC.AŞ.YE TEMLİK EDİLMİŞTİR.|G.TARİHİ:0507" & Now.Year &
                         "-TAŞIYAN:SÜRAT KARGO-ÖDEME ŞEKLİ:EFT/HAVALE-ÖDEME ARACI:TRENDYOL"
            ' Orders are numbered by appending a two-digit index to the typed prefix (-00, -01).
            ' The account code uses a one-digit index (-0, -1).
            Assert.Equal({"TRD0507930-00|07|05|TRD0507930-0|ELİF ŞAHİN|ELİF ŞAHİN|1234567890|0|0|MODA CAD. 12 KADIKÖY İSTANBUL" & common,
                          "TRD0507930-01|07|05|TRD0507930-1|CAN ÖZTÜRK|CAN ÖZTÜRK|1234567890|0|0|KIZILAY MAH. 3 ÇANKAYA ANKARA" & common},
                         data.Rows(Staging, "SELECT [Belge No],Ay,Gün,[Cari Kodu],Ünvan1,Ünvan4,TcKimlik,Toplam,Yekün,EkAçıklama1,EkAçıklama2,EkAçıklama3 FROM DSOFT_SFATURAB"))
            Assert.Equal({"TRD0507930-00|INTERNET|ÇAY BARDAĞI 6 LI|AD|    1200,0000|           2.500000|           3.000,00|18.0|0,00|0,00|0,00",
                          "TRD0507930-01|INTERNET|TERMOS 1 LT|AD|       1,0000|        1250.750000|           1.250,75|18.0|0,00|0,00|0,00"},
                         data.Rows(Staging, "SELECT * FROM DSOFT_SFATURAH"))
        End Using
    End Sub

    <Fact>
    Public Sub TrendyolDonusturOpensTheStagingDatabaseInAccess()
        Using data As New SampleFolder()
            Ran(Of Global.EFATURA.TRENDYOL)("DONUSTUR").Close()
            Assert.Contains("MSACCESS.EXE C:EFATURAEFATURA.mdb", JetForm1Tests.Logged())
        End Using
    End Sub

    <Theory>
    <InlineData(False, "SE")>
    <InlineData(True, "SD")>
    Public Sub TrendyolAktarMovesTheExportAndStartsTheImport(replace As Boolean, command As String)
        Using data As New SampleFolder()
            Dim form = Ran(Of Global.EFATURA.TRENDYOL)()
            form.MEVCUTLARIDEGISTIR.Checked = replace
            JetForm1Tests.Press(form, "AKTAR")
            form.Close()
            Assert.False(File.Exists("C:\EFATURA\FATURA.TXT"))
            ' Trendyol's import uses the SE and SD commands, the C:\DSOFT70 folder and company
            ' code 001.
            Assert.Contains("Dsoftw C:\DSOFT70\onln16ft 1621001" & command & "000099990000000099999999SFTR21001.txt 0000000000000000 ZZZZZZZZZZZZZZZZ C:\DSOFT70\DATATS21 (3 lines read)", JetForm1Tests.Logged())
            Assert.Equal({" Aktarım Tamamlandı."}, data.Messages)
        End Using
    End Sub
End Class
