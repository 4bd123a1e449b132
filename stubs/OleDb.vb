' Stand-in for System.Data.OleDb (the Jet OLE DB provider, not on Mono): the calls are handed on to
' SQLite through Mono.Data.Sqlite; the file is the one after "Data Source=" in the connection string.
Imports System.Collections.Generic
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    ''' <summary>
    ''' The connection keeps only the Data Source value, with backslashes turned into slashes, and
    ''' drops every other keyword, such as Provider. Unlike the real classes, the connection,
    ''' command and reader do not implement IDisposable, and AddWithValue returns nothing instead of
    ''' the new parameter.
    ''' </summary>
    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim source As String = ""
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().ToLowerInvariant() = "data source" Then source = pair(1).Trim()
            Next
            Inner = New SqliteConnection("Data Source=" & source.Replace("\"c, "/"c))
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ' OLE DB binds "?" marks by position; the name is ignored.
        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Sql As String
        Private ReadOnly Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Me.Sql = sql
            Me.Connection = connection
        End Sub

        Private Function Build() As SqliteCommand
            Dim command As New SqliteCommand(Sql, Connection.Inner)
            For Each value As Object In Parameters.Values
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = Build()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        ' The rows are read at once, so a reader left open holds no lock on the file.
        Public Function ExecuteReader() As OleDbDataReader
            Dim rows As New List(Of Object())
            Using command As SqliteCommand = Build(), reader As SqliteDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    rows.Add(row)
                End While
            End Using
            Return New OleDbDataReader(rows)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Rows As List(Of Object())
        Private Position As Integer = -1

        Friend Sub New(ByVal rows As List(Of Object()))
            Me.Rows = rows
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            Position += 1
            Return Position < Rows.Count
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return DirectCast(Rows(Position)(ordinal), String)
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Rows(Position)(ordinal)
            End Get
        End Property

        Public Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(Rows(Position)(ordinal))
        End Function

        ''' <summary>
        ''' Read after Close returns False here, where the real reader throws
        ''' InvalidOperationException.
        ''' </summary>
        Public Sub Close()
            Position = Rows.Count
        End Sub
    End Class
End Namespace
