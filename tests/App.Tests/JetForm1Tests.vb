Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

' The tools' jobs change the process's current folder and answer dialogs from a process-wide list
' of open forms: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A working folder with the sample data of stubs/Jet/make-sample-data.sh, made the current folder as
' the README's start does, with the stand-in programs on PATH. A timer answers the tools' modal
' dialogs (MsgBox, print dialog, print preview) and keeps what they showed.
Friend Class SampleFolder
    Implements IDisposable
    ''' <summary>
    ''' The "N" format gives 32 hex digits with no hyphens, so each SampleFolder gets its own
    ''' folder, and Dispose deletes it.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "jet-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Pages stays Nothing until a preview with rendered pages is seen. It holds only the last such
    ''' preview.
    ''' </summary>
    Public Pages As PreviewPageInfo()
    ''' <summary>
    ''' This Windows Forms timer ticks on the UI thread, and it keeps ticking inside a modal
    ''' dialog's message loop. That is what lets Answer close a MsgBox that blocks the test.
    ''' </summary>
    Private ReadOnly timer As New Timer With {.Interval = 200}
    ''' <summary>
    ''' Captured before the constructor changes the current folder, so Dispose can put it back.
    ''' </summary>
    Private ReadOnly before As String = Environment.CurrentDirectory

    Public Sub New()
        ' The culture is set before any tool form exists, as at a real start.
        Program.Baslat()
        Dim repo = AppDomain.CurrentDomain.BaseDirectory
        ' The loop walks up from the test binary's folder to the first folder that holds
        ' stubs/Jet. TrimEnd drops a trailing "/" so that GetDirectoryName removes a whole folder
        ' name each step.
        Do Until Directory.Exists(Path.Combine(repo, "stubs", "Jet"))
            repo = Path.GetDirectoryName(repo.TrimEnd("/"c))
        Loop
        ' WaitForExit makes sure the sample files exist before the current folder moves there and
        ' any form reads them.
        Process.Start("sh", """" & Path.Combine(repo, "stubs/Jet/make-sample-data.sh") & """ " & Folder).WaitForExit()
        ' Putting stubs/programs first on a ":"-separated PATH makes the programs the tools start
        ' resolve to that folder before any other of the same name. Each SampleFolder adds it
        ' again.
        Environment.SetEnvironmentVariable("PATH", Path.Combine(repo, "stubs/programs") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.CurrentDirectory = Folder
        ' Answer runs on every tick until Dispose, for all dialogs opened while this SampleFolder
        ' is alive.
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        ' The loop goes over a copy, because closing a form changes Application.OpenForms while it
        ' runs.
        For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                ' The text is read from the form's private msgbox_text field by reflection before
                ' the box is closed. Messages keeps every box in the order shown, so tests compare
                ' whole sequences or use Skip and Last.
                Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                f.Close()
            ElseIf TypeOf f Is PrintPreviewDialog Then
                Dim preview = f.Controls.OfType(Of PrintPreviewControl)().First()
                Dim infos As PreviewPageInfo() = preview.GetType().GetField("page_infos", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(preview)
                ' A preview that has not rendered yet has no page_infos; the next tick tries
                ' again.
                If infos Is Nothing Then Continue For
                ' Closing the preview disposes its page images.
                Pages = infos.Select(Function(p) New PreviewPageInfo(New Bitmap(p.Image), p.PhysicalSize)).ToArray()
                f.Close()
            ElseIf f.Modal AndAlso f.Text.StartsWith("Print") Then
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each row becomes its values joined with "|" in column order. A DBNull joins as an empty
    ''' string and a Double uses the tr-TR culture set by Baslat, so 84.5 appears as "84,5".
    ''' </summary>
    Public Function Rows(database As String, sql As String) As String()
        Using connection As New SqliteConnection("Data Source=" & database), adapter As New SqliteDataAdapter(sql, connection)
            Dim table As New DataTable
            adapter.Fill(table)
            Return table.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
        End Using
    End Function

    ''' <summary>
    ''' The timer stops first so no tick runs against the deleted folder. The current folder is
    ''' restored before the folder is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
        Environment.CurrentDirectory = before
        Directory.Delete(Folder, True)
    End Sub
End Class

Public Class JetForm1Tests
    ''' <summary>
    ''' The path has no "/" in it, so on this Unix setup it names a file relative to the current
    ''' folder, which SampleFolder has set to its own folder.
    ''' </summary>
    Private Const Staging = "C:\EFATURA\EFATURA.mdb"

    ''' <summary>
    ''' Returns a form whose rows have been read by OKU and staged by KAYDET, for tests that work on
    ''' staged data.
    ''' </summary>
    Private Shared Function Saved(data As SampleFolder) As Global.EFATURA.Form1
        Dim form As New Global.EFATURA.Form1()
        form.Show()
        Press(form, "OKU")
        Press(form, "KAYDET")
        Return form
    End Function

    <Fact>
    Public Sub OkuReadsBothSheetsWithJetHeadersAndClearsStaging()
        Using data As New SampleFolder()
            Dim form As New Global.EFATURA.Form1()
            form.Show()
            Press(form, "OKU")
            ' Three header rows and seven line rows are read from the two sheets.
            Assert.Equal({"3", "7"}, {form.BelgeSayısı.Text, form.HareketSayısı.Text})
            ' Under Jet's header rule a "." in a sheet header reads as "#", and the grid column
            ' binds to that name.
            Assert.Equal("T#C#Kimlik No", form.liste.Columns(5).DataPropertyName)
            Assert.Equal(#7/5/2019#, form.liste.Item(1, 0).Value)
            ' IsType checks that numeric cells arrive as Double, not as text.
            Assert.Equal(99.71, Assert.IsType(Of Double)(form.liste.Item(8, 0).Value))
            Assert.Equal("KAPAK KAMPANYASI", form.liste2.Item(2, 0).Value)
            ' OKU empties the staging table, so a later KAYDET starts from nothing.
            Assert.Empty(data.Rows(Staging, "SELECT * FROM DSOFT_SFATURAB"))
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OkuWithoutTheDetailFileShowsItsMessage()
        Using data As New SampleFolder()
            ' With the detail workbook gone, the headers still load (count 3) but no lines do
            ' (count 0), and only the message below is shown.
            File.Delete("C:\EFATURA\PEPSI\FATURA DETAY.xls")
            Dim form As New Global.EFATURA.Form1()
            form.Show()
            Press(form, "OKU")
            Assert.Equal({"Dosya Okunamadı, Dosyanın ismini ve sayfa ismini yanlış yazmış olabilirsiniz."}, data.Messages)
            Assert.Equal({"3", "0"}, {form.BelgeSayısı.Text, form.HareketSayısı.Text})
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub KaydetWritesHeadersLinesLookupsAndDiscounts()
        Using data As New SampleFolder()
            Dim form As New Global.EFATURA.Form1()
            form.Show()
            Press(form, "OKU")
            ' The line is found by document number and stock code, because its row position may
            ' vary. The quantity and price are set to four-digit values to test the field widths.
            Dim pepsi = form.liste2.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(0).Value = "PEP0001" AndAlso r.Cells(1).Value = "10001")
            pepsi.Cells(4).Value = 1200
            pepsi.Cells(5).Value = 1250.75
            Press(form, "KAYDET")
            form.Close()
            Assert.Equal("Kayıt işlemi yapıldı.", data.Messages.Last())
            ' Each expected row is taken from the staging header table. The query joins whichever
            ' of the two discount-type columns is filled and takes the first non-empty discount
            ' amount, so PEP0001 shows none and PEP0002 shows T with -5,00.
            Assert.Equal({
                "PEP0001|07|05|120 01 001|ÖRNEK BAKKAL|84,5|99,71|||Temsilci:ALİ / Plaka:34 ABC 01-MEHMET YILMAZ|Ödeme Şekli:NAKİT - 2 Kapak/Kupon Alınmıştır.",
                "PEP0002|07|06|0001234567|DENEME MARKET LTD. ŞTİ.|120|141,6|T|-5,00|Temsilci:VELİ / Plaka:34 XYZ 99-*|Ödeme Şekli:VADELİ",
                "PEP0003|07|07|11111111110|AYŞE DEMİR|70|75,6|T|-10,00|Temsilci:ALİ / Plaka:34 DEF 02-AHMET KAYA|Ödeme Şekli:K.KARTI"},
                data.Rows(Staging, "SELECT [Belge No],Ay,Gün,[Cari Kodu],Ünvan1,Toplam,Yekün,
                    coalesce([1 Alt İskonto Tipi],'')||coalesce([2 Alt İskonto Tipi],''),
                    coalesce(nullif([1 Alt İskonto Tutarı],''),[2 Alt İskonto Tutarı]),Bilgi1,Bilgi2 FROM DSOFT_SFATURAB"))
            ' Each line row holds the quantity right-aligned in 13 characters with four comma
            ' decimals ("    1200,0000") and the price in 19 characters with six point decimals ("
            ' 1250.750000"). The total is also 19 wide and the VAT rate reads "18.0".
            Assert.Equal({
                "PEP0001|10001|*PEPSI KOLA 1 LT|AD|    1200,0000|        1250.750000|              60,00|18.0|0,00|0,00|0,00",
                "PEP0001|10002|YEDIGUN 1L|AD|       6,0000|           4.500000|              27,00|18.0|2,50|0,00|0,00",
                "PEP0002|10001|*PEPSI KOLA 1 LT|AD|      24,0000|           5.000000|             120,00|18.0|0,00|0,00|0,00",
                "PEP0003|10003|*LIPTON ICE TEA 24x330|KO|       2,0000|          40.000000|              80,00|8.0|0,00|0,00|0,00"},
                data.Rows(Staging, "SELECT * FROM DSOFT_SFATURAH"))
        End Using
    End Sub

    <Fact>
    Public Sub BulFindsTheRangeAndSilKeepsOnlyIt()
        Using data As New SampleFolder()
            Dim form = Saved(data)
            ' Button1 fills the range boxes with the lowest and highest staged document numbers.
            form.Button1.PerformClick()
            Assert.Equal({"PEP0001", "PEP0003"}, {form.BelgenoMIN.Text, form.BelgenoMAX.Text})
            form.BelgenoMIN.Text = "PEP0002"
            form.BelgenoMAX.Text = "PEP0002"
            ' Button2 deletes from both staging tables every row outside the typed range, then
            ' recounts. With PEP0002 to PEP0002 only that document and its one line remain.
            form.Button2.PerformClick()
            Assert.Equal({"PEP0002"}, data.Rows(Staging, "SELECT [Belge No] FROM DSOFT_SFATURAB"))
            Assert.Equal({"PEP0002"}, data.Rows(Staging, "SELECT BelgeNo FROM DSOFT_SFATURAH"))
            Assert.Equal({"1", "1"}, {form.BelgeSayısı.Text, form.HareketSayısı.Text})
            Assert.Equal("SİLME İŞLEMİ YAPILDI", data.Messages.Last())
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DonusturOpensTheStagingDatabaseInAccess()
        Using data As New SampleFolder()
            Dim form As New Global.EFATURA.Form1()
            form.Show()
            Press(form, "DONUSTUR")
            Assert.Contains("MSACCESS.EXE C:EFATURAEFATURA.mdb", Logged())
            form.Close()
        End Using
    End Sub

    ' The importer reads the moved file before it is deleted; "replace existing" runs its FD command.
    <Theory>
    <InlineData(False, "FE")>
    <InlineData(True, "FD")>
    Public Sub AktarMovesTheExportAndStartsTheImporter(replace As Boolean, command As String)
        ' The pair of runs checks that only the MEVCUTLARIDEGISTIR box changes the command code,
        ' FE or FD.
        Using data As New SampleFolder()
            Dim form As New Global.EFATURA.Form1()
            form.Show()
            form.MEVCUTLARIDEGISTIR.Checked = replace
            Press(form, "AKTAR")
            Assert.False(File.Exists("C:\EFATURA\FATURA.TXT"))
            ' "(3 lines read)" is the count the importer logged when it read the export, which
            ' proves it saw the moved file before the file was removed.
            Assert.Contains("Dsoftw C:\BILGI\DSOFT70\onln16ft 1621999" & command & "000099990000000099999999SFTR21999.txt 0000000000000000 ZZZZZZZZZZZZZZZZ C:\BILGI\DSOFT70\DATATS21 (3 lines read)", Logged())
            Assert.Equal({" Aktarım Tamamlandı."}, data.Messages)
            form.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Find searches nested containers too. A name with no matching control fails at (0) with an
    ''' index error.
    ''' </summary>
    Friend Shared Sub Press(form As Form, button As String)
        CType(form.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    ' What the stand-in programs recorded; they run asynchronously.
    Friend Shared Function Logged() As String
        ' Polls every 100 ms, up to 50 times (about five seconds), because the programs run
        ' without being awaited. If no log appears, it returns "" and the Contains assert fails
        ' with the full expected text.
        For i = 1 To 50
            If File.Exists("stand-ins.log") Then Return File.ReadAllText("stand-ins.log")
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function
End Class
