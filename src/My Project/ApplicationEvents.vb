Namespace My
    ' The tools were written for Windows tr-TR settings: dd.MM.yyyy dates (Mono's tr-TR short date drops
    ' the leading zero of the day), comma decimals.
    Partial Friend Class MyApplication
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim tr As New Globalization.CultureInfo("tr-TR")
            tr.DateTimeFormat.ShortDatePattern = "dd.MM.yyyy"
            Globalization.CultureInfo.DefaultThreadCurrentCulture = tr
            Threading.Thread.CurrentThread.CurrentCulture = tr
        End Sub
    End Class
End Namespace
