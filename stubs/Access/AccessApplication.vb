' Stand-in for Microsoft Access's automation object, CreateObject("Access.Application"), which
' MC_ALIS and MICROS_SATIS use to load the host's XML export into their .mdb. There is no COM here:
' CreateObject returns this class of the running program by its ProgId. Only the members the tools
' call. The database is the SQLite file the Jet stand-in (stubs/Jet) opens for that .mdb path;
' ImportXML appends the rows of an Access XML data file (<dataroot>, one element per row named after
' its table, one child element per column) to the tables of that database.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Xml

<ProgId("Access.Application")>
Public Class AccessApplication
    Private database As OleDbConnection

    Public Sub OpenCurrentDatabase(filepath As String, Optional exclusive As Boolean = False)
        database = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & filepath)
        database.Open()
    End Sub

    ' The tools pass acAppendData (2): the rows go into the existing tables.
    Public Sub ImportXML(dataSource As String, Optional importOptions As Integer = 1)
        Dim root = XDocument.Load(dataSource).Root
        Dim data = If(root.Name.LocalName = "dataroot", root, root.Element("dataroot"))
        Dim komut As New OleDbCommand With {.Connection = database}
        For Each row In data.Elements()
            Dim columns = row.Elements().ToList()
            ' Access writes a space in a name as _x0020_.
            komut.CommandText = "INSERT INTO [" & XmlConvert.DecodeName(row.Name.LocalName) & "] (" &
                String.Join(",", columns.Select(Function(c) "[" & XmlConvert.DecodeName(c.Name.LocalName) & "]")) &
                ") VALUES (" & String.Join(",", columns.Select(Function(c) "?")) & ")"
            komut.Parameters.Clear()
            For Each column In columns
                komut.Parameters.AddWithValue("?", column.Value)
            Next
            komut.ExecuteNonQuery()
        Next
    End Sub

    Public Sub CloseCurrentDatabase()
        If database IsNot Nothing Then database.Close()
        database = Nothing
    End Sub

    Public Sub Quit()
        CloseCurrentDatabase()
    End Sub
End Class
