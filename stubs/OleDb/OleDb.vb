' Stand-in for the Jet 4.0 OLE DB provider, which can't be had here (Mono's own System.Data.OleDb
' throws NotImplementedException). Only the members BelneRix.NX calls; the work is handed on to
' SQLite through Mono.Data.Sqlite. It is compiled into the program so that its types take the
' place of the framework's System.Data.OleDb types of the same names.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Private connString As String = ""
        Friend Inner As SqliteConnection

        Public Property ConnectionString As String
            Get
                Return connString
            End Get
            Set(value As String)
                connString = value
                ' Data Source names the SQLite file; its "\" become "/".
                Dim builder As New DbConnectionStringBuilder()
                builder.ConnectionString = value
                Dim file As String = CStr(builder("Data Source")).Replace("\", "/")
                Inner = New SqliteConnection("Data Source=" & file)
            End Set
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ' Jet binds "?" by position, so the name is not used.
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Values.Add(value)
            Return value
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly text As String
        Private ReadOnly connection As OleDbConnection
        Private inner As SqliteCommand
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.text = cmdText
            Me.connection = connection
        End Sub

        ' The SQLite command for this text: a Jet date literal #yyyy/MM/dd# becomes SQLite's date
        ' text, and the "?" parameters are bound in the order they were added.
        Friend Function ToSqlite() As SqliteCommand
            If inner IsNot Nothing Then inner.Dispose()
            Dim sql As String = Regex.Replace(text, "#(\d{4})/(\d{1,2})/(\d{1,2})#",
                Function(m) "'" & New Date(CInt(m.Groups(1).Value), CInt(m.Groups(2).Value), CInt(m.Groups(3).Value)).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'")
            inner = New SqliteCommand(sql, connection.Inner)
            For Each value In Parameters.Values
                inner.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return inner
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If inner IsNot Nothing Then inner.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly inner As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            inner = reader
        End Sub

        Public Function Read() As Boolean
            Return inner.Read()
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return inner.GetString(ordinal)
        End Function

        Public Sub Close()
            inner.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand
        Friend HasBuilder As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using adapter As New SqliteDataAdapter(SelectCommand.ToSqlite())
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function

        ' Writes the table's added rows with the INSERT that the command builder derives.
        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not HasBuilder Then Throw New InvalidOperationException("Update requires a valid InsertCommand when passed DataRow collection with new rows.")
            Using adapter As New SqliteDataAdapter(SelectCommand.ToSqlite()), builder As New SqliteCommandBuilder(adapter)
                Return adapter.Update(dataSet, srcTable)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If SelectCommand IsNot Nothing Then SelectCommand.Dispose()
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            adapter.HasBuilder = True
        End Sub
    End Class

End Namespace
