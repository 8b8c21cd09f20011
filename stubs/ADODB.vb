' Stand-in for ADODB (COM, with the Jet engine behind it), which cannot be had here. It serves only
' what the game calls: a Connection that takes the Data Source of its connection string, a
' Recordset that runs "SELECT * FROM <table>" on it, and the Fill that hands the rows to a DataSet.
' The databases are DataSet XML files read with DataSet.ReadXml.
Imports System.Data
Imports System.Text.RegularExpressions

Namespace Global.ADODB

    Public Enum CursorTypeEnum
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockReadOnly = 1
    End Enum

    Public Class Connection
        Friend DataSource As String

        Public Sub Open(ByVal ConnectionString As String)
            DataSource = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            If Not System.IO.File.Exists(DataSource) Then
                Throw New System.IO.FileNotFoundException("Could not find file '" & DataSource & "'.", DataSource)
            End If
        End Sub

        Public Sub Close()
            DataSource = Nothing
        End Sub
    End Class

    Public Class Recordset
        Friend Table As DataTable

        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Connection, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum, ByVal Options As Integer)
            Dim query As Match = Regex.Match(CStr(Source), "^\s*SELECT\s+\*\s+FROM\s+(\w+)\s*$", RegexOptions.IgnoreCase)
            If Not query.Success Then Throw New NotSupportedException("Only SELECT * FROM <table> is served: " & CStr(Source))
            Dim database As New DataSet
            database.ReadXml(ActiveConnection.DataSource)
            Table = database.Tables(query.Groups(1).Value)
            If Table Is Nothing Then Throw New ArgumentException("No table " & query.Groups(1).Value & " in " & ActiveConnection.DataSource)
        End Sub
    End Class

    ''' <summary>Fills a DataSet from an open Recordset, as OleDbDataAdapter.Fill does with an ADODB Recordset.</summary>
    Public Class OleDbDataAdapter
        Public Function Fill(ByVal dataSet As DataSet, ByVal ADODBRecordSet As Object, ByVal srcTable As String) As Integer
            Dim rows As DataTable = DirectCast(ADODBRecordSet, Recordset).Table.Copy()
            rows.TableName = srcTable
            dataSet.Tables.Add(rows)
            Return rows.Rows.Count
        End Function
    End Class

End Namespace
