' Stand-in for SQL Server CE (System.Data.SqlServerCe), which Windows Mobile supplied: only the
' members that Tagebuch calls, handed on to SQLite through Mono.Data.Sqlite. The database stays the
' file that the connection string names (Tagebuch.sdf).
Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeEngine
        Private ReadOnly datei As String

        Public Sub New(ByVal connectionString As String)
            datei = SqlCeConnection.Dateiname(connectionString)
        End Sub

        Public Sub CreateDatabase()
            SqliteConnection.CreateFile(datei)
        End Sub
    End Class

    Public Class SqlCeConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Sqlite = New SqliteConnection("Data Source=" & Dateiname(connectionString))
        End Sub

        ' The file after "data source=". The program's paths use backslashes, which reach the file
        ' here only with this system's separator.
        Friend Shared Function Dateiname(ByVal connectionString As String) As String
            Dim datei As String = Regex.Replace(connectionString, "^\s*data source\s*=\s*", "", RegexOptions.IgnoreCase)
            Return datei.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class SqlCeCommand
        Public CommandText As String
        Public CommandType As CommandType = CommandType.Text
        Public ReadOnly Parameters As New SqlCeParameterCollection
        Private ReadOnly verbindung As SqlCeConnection

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            verbindung = connection
        End Sub

        ' A new SQLite command for the T-SQL text. DELETE gets the FROM that SQLite needs, and the
        ' date literals that ConvertSQLDate writes ('2026/12/7') become ISO dates ('2026-12-07'),
        ' which SQLite sorts and compares as dates and reads back from the datetime column as dates.
        Friend Function Sqlite() As SqliteCommand
            Dim sql As String = Regex.Replace(CommandText, "^\s*DELETE\s+(?!FROM\b)", "DELETE FROM ", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "'(\d{4})/(\d{1,2})/(\d{1,2})'", Function(m) String.Format("'{0}-{1:00}-{2:00}'", m.Groups(1).Value, CInt(m.Groups(2).Value), CInt(m.Groups(3).Value)))
            Dim befehl As New SqliteCommand(sql, verbindung.Sqlite)
            For Each p As SqlCeParameter In Parameters
                befehl.Parameters.AddWithValue(p.ParameterName, p.Value)
            Next
            Return befehl
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using befehl As SqliteCommand = Sqlite()
                Return befehl.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(Sqlite().ExecuteReader())
        End Function

        Public Sub Dispose()
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Inherits List(Of SqlCeParameter)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Add(New SqlCeParameter(parameterName, value))
        End Sub
    End Class

    Public Class SqlCeParameter
        Public ParameterName As String
        Public Value As Object

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType)
            Me.ParameterName = parameterName
        End Sub
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly leser As SqliteDataReader

        Friend Sub New(ByVal leser As SqliteDataReader)
            Me.leser = leser
        End Sub

        Public Function Read() As Boolean
            Return leser.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return leser(name)
            End Get
        End Property

        Public Sub Close()
            leser.Close()
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Private ReadOnly befehl As SqlCeCommand

        Public Sub New(ByVal selectCommand As SqlCeCommand)
            befehl = selectCommand
        End Sub

        ' Runs a command of its own, so a reader still open on the same command keeps its rows.
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using adapter As New SqliteDataAdapter(befehl.Sqlite())
                Return adapter.Fill(dataTable)
            End Using
        End Function

        Public Sub Dispose()
        End Sub
    End Class

End Namespace
