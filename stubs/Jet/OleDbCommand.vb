' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb): command, its positional
' parameters and the data adapter, with only the members the VB tools call. Statements run on
' the SQLite database behind OleDbConnection (see OleDbConnection.vb).
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ' Jet binds by position: the name is ignored.
        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Return Connection.Exec(CommandText, Parameters.Values)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand With {.CommandText = selectCommandText, .Connection = selectConnection}
        End Sub

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Return Run(Function(adapter) adapter.Fill(dataSet, srcTable))
        End Function

        Public Function Fill(dataTable As DataTable) As Integer
            Return Run(Function(adapter) adapter.Fill(dataTable))
        End Function

        ' Like Jet's adapter, opens a closed connection for the fill and closes it again.
        Private Function Run(fill As Func(Of SqliteDataAdapter, Integer)) As Integer
            Dim connection = SelectCommand.Connection
            Dim wasOpen = connection.IsOpen
            If Not wasOpen Then connection.Open()
            Try
                Using cmd = connection.Prepare(SelectCommand.CommandText, SelectCommand.Parameters.Values),
                      adapter As New SqliteDataAdapter(cmd)
                    Return fill(adapter)
                End Using
            Finally
                If Not wasOpen Then connection.Close()
            End Try
        End Function
    End Class

End Namespace
