' Stand-in for System.Data.SqlServerCe (SQL Server Compact), a Windows-only embedded engine that
' can't be had here. It holds only the members that SyncIt calls and hands the real work to SQLite
' through Mono.Data.Sqlite: the SQL and its parameters go through as given.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class SqlCeConnection
        Friend ReadOnly Sqlite As New SqliteConnection()

        Public Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        ''' <summary>
        ''' |DataDirectory| is the folder set as the domain's DataDirectory, else the program's
        ''' folder; "\" is taken as the folder separator. A missing database file is not created.
        ''' </summary>
        Public Sub Open()
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = ConnectionString
            Dim dataDirectory As String = If(AppDomain.CurrentDomain.GetData("DataDirectory"), AppDomain.CurrentDomain.BaseDirectory)
            Dim file As String = builder("Data Source").ToString().Replace("|DataDirectory|", dataDirectory).Replace("\", Path.DirectorySeparatorChar)
            If Not IO.File.Exists(file) Then
                Throw New SqlCeException("The database file cannot be found: " & file)
            End If
            Sqlite.ConnectionString = "Data Source=" & file
            Sqlite.Open()
        End Sub
    End Class

    Public Class SqlCeCommand
        Private ReadOnly Command As SqliteCommand

        Public Sub New(ByVal sql As String, ByVal connection As SqlCeConnection)
            Command = New SqliteCommand(sql, connection.Sqlite)
        End Sub

        Public ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return New SqlCeParameterCollection(Command.Parameters)
            End Get
        End Property

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(Command.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function
    End Class

    Public Class SqlCeParameterCollection
        Private ReadOnly Parameters As SqliteParameterCollection

        Friend Sub New(ByVal parameters As SqliteParameterCollection)
            Me.Parameters = parameters
        End Sub

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Parameters.AddWithValue(parameterName, value)
        End Sub
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly Reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.Reader = reader
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return Reader.GetString(ordinal)
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Reader(name)
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

End Namespace
