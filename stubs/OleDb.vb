' Stand-in for System.Data.OleDb, which Mono does not implement (and whose Jet provider for .mdb
' files is Windows-only). It holds only the members dykzq calls and hands the SQL on to SQLite
' through Mono.Data.Sqlite: cfl.mdb is an SQLite file here. It is compiled into the program, where
' it takes precedence over System.Data's OleDb types.
Imports Mono.Data.Sqlite
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>Opens the file named by the Data Source part; the provider part is left aside.</summary>
        Public Sub Open()
            Sqlite = New SqliteConnection("Data Source=" & Regex.Match(ConnectionString, "Data Source=([^;]*)").Groups(1).Value)
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public ParameterName As String
        Public Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits Generic.List(Of OleDbParameter)
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' As in OLE DB, parameters bind by position: each @name in the text becomes a "?" that takes
        ''' the parameters in the order they were added, whatever their names.
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim cmd As New SqliteCommand(Regex.Replace(CommandText, "@\w+", "?"), Connection.Sqlite)
            For Each p As OleDbParameter In Parameters
                cmd.Parameters.Add(New SqliteParameter With {.Value = p.Value})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return reader(ordinal)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return New SqliteDataAdapter(SelectCommand.ToSqlite()).Fill(dataSet, srcTable)
        End Function
    End Class

End Namespace
