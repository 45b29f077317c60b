' Stand-in for the OLE DB provider Microsoft.ACE.OLEDB.12.0, which has no Linux build and which Mono's
' System.Data.OleDb does not implement. It hands the SQL unchanged to SQLite through Mono.Data.Sqlite,
' keeps the data as a SQLite file at the Data Source path (under its .accdb name) and makes that file
' from mimenia_data.sql beside the program when it is missing. Only the members the form calls are here.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Implements IDisposable
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(connectionString As String)
            ' |DataDirectory| is the AppDomain's "DataDirectory", else the program's folder; \ separates folders.
            Dim builder As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim dataDirectory = If(AppDomain.CurrentDomain.GetData("DataDirectory"), AppDomain.CurrentDomain.BaseDirectory)
            Dim dataFile = CStr(builder("Data Source")).Replace("|DataDirectory|", CStr(dataDirectory)).Replace("\"c, Path.DirectorySeparatorChar)
            Dim isNew = Not File.Exists(dataFile)
            Inner = New SqliteConnection("Data Source=" & dataFile)
            If isNew Then
                Inner.Open()
                Using create As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mimenia_data.sql")), Inner)
                    create.ExecuteNonQuery()
                End Using
                Inner.Close()
            End If
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Friend ReadOnly Inner As SqliteCommand

        Public Sub New(cmdText As String, connection As OleDbConnection)
            Inner = New SqliteCommand(cmdText, connection.Inner)
        End Sub

        Public Property CommandType As CommandType
            Get
                Return Inner.CommandType
            End Get
            Set(value As CommandType)
                Inner.CommandType = value
            End Set
        End Property

        ' Parameters bind by position to ?; their names are not looked at.
        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Inner.Parameters
            End Get
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Inner.ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly inner As SqliteDataReader

        Friend Sub New(inner As SqliteDataReader)
            Me.inner = inner
        End Sub

        Public Function Read() As Boolean
            Return inner.Read()
        End Function

        Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return inner(ordinal)
            End Get
        End Property

        Public Function IsDBNull(ordinal As Integer) As Boolean
            Return inner.IsDBNull(ordinal)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Private ReadOnly inner As SqliteDataAdapter

        Public Sub New(selectCommand As OleDbCommand)
            inner = New SqliteDataAdapter(selectCommand.Inner)
        End Sub

        ' Like OLE DB's, Fill opens a closed connection itself and closes it again.
        Public Function Fill(dataSet As DataSet, Optional srcTable As String = "Table") As Integer
            Return inner.Fill(dataSet, srcTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            inner.Dispose()
        End Sub
    End Class
End Namespace
