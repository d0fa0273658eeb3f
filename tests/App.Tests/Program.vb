Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

' Starts the tools as their own start does: My.MyApplication's Startup (culture) and its main form.
Public Module Program
    Public Sub Baslat()
        Dim app As New Global.My.MyApplication()
        GetType(WindowsFormsApplicationBase).GetMethod("OnStartup", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(app, New Object() {New StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {}))})
    End Sub
End Module
