' Stand-in for the Access database engine (Jet OLE DB), which Mono lacks: its System.Data.OleDb
' throws NotImplementedException. Compiled into the program, where it takes the place of the
' framework's types, with only the members that b14 calls. It hands the work on to SQLite through
' Mono.Data.Sqlite: the .mdb and .t files are SQLite files. Of the Access SQL that b14 sends it
' turns into SQLite's only what SQLite does not already take: [x] in 'file' and [file.mdb].[x]
' (the file attached under its own name), the aggregate first(), and SELECT … INTO an Excel file
' (written through MiniExcel).
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports MiniExcelLibs

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Public Property ConnectionString As String = ""
        Friend Ketnoi As SqliteConnection
        Private ReadOnly dagan As New List(Of String)
        Private minh As String

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(Dautien))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' A file's full path, the backslashes of its Windows form turned into slashes.
        Private Function Tep(ByVal duong As String) As String
            Return IO.Path.GetFullPath(duong.Trim.Replace("\", "/"))
        End Function

        Public Sub Open()
            If Ketnoi IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed.")
            Dim nguon As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            minh = Tep(nguon)
            Ketnoi = New SqliteConnection("Data Source=" & minh & ";FailIfMissing=True")
            Ketnoi.Open()
        End Sub

        Public Sub Close()
            If Ketnoi IsNot Nothing Then Ketnoi.Dispose()
            Ketnoi = Nothing
            dagan.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' Access SQL into SQLite's: a file named by [x] in 'file' or [file.mdb].[x] is attached
        ' under its own name, so that [file].[x] reads it; the connection's own file needs none.
        Friend Function Dich(ByVal sql As String) As String
            For Each ten As String In dagan
                Lenh("DETACH DATABASE [" & ten & "]").ExecuteNonQuery()
            Next
            dagan.Clear()
            sql = Regex.Replace(sql, "\[([^\]]+)\]\s+in\s+'([^']+)'", Function(m) Gan(m.Groups(2).Value) & "[" & m.Groups(1).Value & "]", RegexOptions.IgnoreCase)
            For Each m As Match In Regex.Matches(sql, "\[([^\]]+\.mdb)\]\.", RegexOptions.IgnoreCase)
                Gan(m.Groups(1).Value)
            Next
            Return sql
        End Function

        Private Function Gan(ByVal tenTep As String) As String
            Dim duong As String = Tep(tenTep)
            If duong = minh Then Return ""
            If Not dagan.Contains(tenTep) Then
                Dim c As SqliteCommand = Lenh("ATTACH DATABASE ? AS [" & tenTep & "]")
                c.Parameters.Add(New SqliteParameter With {.Value = duong})
                c.ExecuteNonQuery()
                dagan.Add(tenTep)
            End If
            Return "[" & tenTep & "]."
        End Function

        Friend Function Lenh(ByVal sql As String) As SqliteCommand
            Return New SqliteCommand(sql, Ketnoi)
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Giatri As New List(Of Object)

        Public ReadOnly Property Count As Integer
            Get
                Return Giatri.Count
            End Get
        End Property

        ' As in OLE DB, ? marks are bound by position: the name is not used.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Giatri.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Friend Function Tao(ByVal sql As String) As SqliteCommand
            Dim c As SqliteCommand = Connection.Lenh(Connection.Dich(sql))
            For Each v As Object In Parameters.Giatri
                c.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            ' SELECT … INTO [Excel …;DATABASE=file;…].[sheet] FROM …: the rows go to that sheet.
            Dim m As Match = Regex.Match(CommandText, "\s+INTO\s+\[Excel[^\]]*?DATABASE=([^;\]]+)[^\]]*\]\.\[([^\]]+)\]", RegexOptions.IgnoreCase)
            If m.Success Then
                Dim bang As New DataTable
                Using da As New SqliteDataAdapter(Tao(CommandText.Remove(m.Index, m.Length)))
                    da.Fill(bang)
                End Using
                MiniExcel.SaveAs(m.Groups(1).Value.Replace("\", "/"), bang, sheetName:=m.Groups(2).Value)
                Return bang.Rows.Count
            End If
            Using c As SqliteCommand = Tao(CommandText)
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Tao(CommandText).ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly doc As SqliteDataReader

        Friend Sub New(ByVal doc As SqliteDataReader)
            Me.doc = doc
        End Sub

        Public Function Read() As Boolean
            Return doc.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return doc(name)
            End Get
        End Property

        Public Sub Close()
            doc.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Private ReadOnly lenh As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            lenh = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using da As New SqliteDataAdapter(lenh.Tao(lenh.CommandText))
                Return da.Fill(dataSet, srcTable)
            End Using
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using da As New SqliteDataAdapter(lenh.Tao(lenh.CommandText))
                Return da.Fill(dataTable)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Access's First(): the value of the group's first row.
    <SqliteFunction(Name:="first", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class Dautien
        Inherits SqliteFunction

        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            If stepNumber = 1 Then contextData = args(0)
        End Sub

        Public Overrides Function Final(ByVal contextData As Object) As Object
            Return contextData
        End Function
    End Class
End Namespace
