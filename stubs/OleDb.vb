' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), a Windows DLL that is not on this
' machine. It is compiled into the program when it is built off Windows and hands each command on to
' Mono.Data.Sqlite over the file that the connection string's Data Source names. The Jet SQL that
' the program sends is turned into SQLite's form where SQLite reads it differently: #date# literals
' become padded text dates that compare in order, select @@identity asks for the row id of the last
' insert on the same connection, an int IDENTITY (1,1) or COUNTER key becomes an INTEGER key that
' numbers itself, and a double minus stays a double minus instead of starting a comment.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Implements IDisposable
        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' Like Jet, a missing database file is an error rather than a new empty database.
        ''' </summary>
        Public Sub Open()
            Dim file As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Sqlite = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Private ReadOnly Inner As New SqliteCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' Positional (?) parameters, bound in the order they are added, as OLE DB binds them.
        ''' </summary>
        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Inner.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Prepared().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Prepared().ExecuteScalar()
        End Function

        Friend Function Prepared() As SqliteCommand
            Inner.Connection = Connection.Sqlite
            Inner.CommandText = ToSqlite(CommandText)
            Return Inner
        End Function

        Private Shared ReadOnly JetTokens As New Regex("'(?:[^']|'')*'|#([^#']*)#|--|@@identity|\bint\s+IDENTITY\s*\(\s*1\s*,\s*1\s*\)|\bCOUNTER\b", RegexOptions.IgnoreCase)

        ''' <summary>
        ''' String literals are matched first so that nothing inside them is changed.
        ''' </summary>
        Friend Shared Function ToSqlite(ByVal sql As String) As String
            Return JetTokens.Replace(sql,
                Function(m As Match) As String
                    Dim token As String = m.Value
                    Dim jetDate As DateTime
                    If token.StartsWith("'") Then Return token
                    If token = "--" Then Return "- -"
                    If token.StartsWith("@@") Then Return "last_insert_rowid()"
                    If token.StartsWith("#") Then
                        If DateTime.TryParse(m.Groups(1).Value, CultureInfo.InvariantCulture, DateTimeStyles.None, jetDate) Then Return "'" & jetDate.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                        Return token
                    End If
                    Return "INTEGER"
                End Function)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly Command As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Command = selectCommand
        End Sub

        Public Function Fill(ByVal table As DataTable) As Integer
            Return New SqliteDataAdapter(Command.Prepared()).Fill(table)
        End Function
    End Class
End Namespace
