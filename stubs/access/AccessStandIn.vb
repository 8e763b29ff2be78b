' Stand-in for the Access database engine, which the program reaches through OleDb on Windows.
' Mono has no OleDb, so this DbProviderFactory hands out SQLite connections whose commands
' rewrite the Access SQL forms that the program uses: SELECT TOP n, #date# literals, COUNTER.
Imports System.Globalization
Imports System.Text.RegularExpressions

Public NotInheritable Class AccessFactory
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New AccessFactory

    Public Overrides Function CreateConnection() As DbConnection
        Return New AccessConnection
    End Function

    Public Overrides Function CreateCommand() As DbCommand
        Return New AccessCommand
    End Function

    Public Overrides Function CreateParameter() As DbParameter
        Return New SqliteParameter
    End Function
End Class

Public Class AccessConnection
    Inherits SqliteConnection

    ' |DataDirectory| and a relative file name mean the program folder. A database file that
    ' does not exist yet is made from schema.sql beside the program.
    Public Overrides Sub Open()
        Dim baseDir = AppDomain.CurrentDomain.BaseDirectory
        Dim dbFile = Path.Combine(baseDir, DataSource.Replace("|DataDirectory|", ""))
        ConnectionString = New SqliteConnectionStringBuilder(ConnectionString) With {.DataSource = dbFile}.ToString()
        Dim isNew = Not File.Exists(dbFile)
        MyBase.Open()
        If isNew Then
            Using cmd = CreateCommand()
                cmd.CommandText = File.ReadAllText(Path.Combine(baseDir, "schema.sql"))
                cmd.ExecuteNonQuery()
            End Using
        End If
    End Sub

    Public Overrides Function CreateCommand() As SqliteCommand
        Return New AccessCommand With {.Connection = Me}
    End Function
End Class

Public Class AccessCommand
    Inherits SqliteCommand

    Public Overrides Property CommandText As String
        Get
            Return MyBase.CommandText
        End Get
        Set(value As String)
            MyBase.CommandText = ToSqlite(value)
        End Set
    End Property

    ' Rewrites Access SQL outside its quoted strings into SQLite's forms.
    Public Shared Function ToSqlite(sql As String) As String
        If sql Is Nothing Then Return sql
        Dim literals As New List(Of String)
        Dim text = Regex.Replace(sql, "'(?:[^']|'')*'|""(?:[^""]|"""")*""",
                                 Function(m)
                                     literals.Add(m.Value)
                                     Return ChrW(1) & (literals.Count - 1) & ChrW(1)
                                 End Function)
        ' #date# in the current culture becomes sortable text
        text = Regex.Replace(text, "#([^#]*)#",
                             Function(m) "'" & Date.Parse(m.Groups(1).Value, CultureInfo.CurrentCulture).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'")
        text = Regex.Replace(text, "\bCOUNTER\b", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
        ' SELECT TOP n ... becomes SELECT ... LIMIT n, at the end of its statement or of its parentheses
        Dim top = New Regex("\bSELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
        Dim m2 = top.Match(text)
        While m2.Success
            text = text.Remove(m2.Index, m2.Length).Insert(m2.Index, "SELECT ")
            Dim depth = 0
            Dim pos = m2.Index + 7
            While pos < text.Length
                Dim c = text(pos)
                If c = "("c Then depth += 1
                If c = ")"c Then
                    If depth = 0 Then Exit While
                    depth -= 1
                End If
                If c = ";"c And depth = 0 Then Exit While
                pos += 1
            End While
            text = text.Insert(pos, " LIMIT " & m2.Groups(1).Value)
            m2 = top.Match(text)
        End While
        Return Regex.Replace(text, ChrW(1) & "(\d+)" & ChrW(1), Function(m) literals(CInt(m.Groups(1).Value)))
    End Function
End Class
