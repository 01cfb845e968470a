' Stand-in for the Jet OLE DB provider (System.Data.OleDb): the members Peysanj calls, handing on to SQLite through Mono.Data.Sqlite.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits System.Data.Common.DbException
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    ''' <summary>
    ''' Unlike System.Data's OleDbConnection, this class does not implement IDisposable, so callers
    ''' cannot wrap it in a Using block. Close is what drops the SQLite connection.
    ''' </summary>
    Public Class OleDbConnection
        Public Property ConnectionString As String = ""
        Friend Cnn As SqliteConnection

        Public ReadOnly Property State As ConnectionState
            Get
                If Cnn Is Nothing Then Return ConnectionState.Closed
                Return Cnn.State
            End Get
        End Property

        ' Opens the file named by "Data Source="; like Jet, a missing file is an error (SQLite would create it).
        Public Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim path As String = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim().Replace("\", "/")
            If path = "" Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            If Not IO.File.Exists(path) Then Throw New OleDbException("Could not find file '" & path & "'.", Nothing)
            Dim c As New SqliteConnection("Data Source=" & path)
            Try
                c.Open()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
            Cnn = c
        End Sub

        Public Sub Close()
            If Cnn Is Nothing Then Return
            Cnn.Close()
            Cnn = Nothing
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Names As New List(Of String), Values As New List(Of Object)
        ''' <summary>
        ''' Unlike System.Data's AddWithValue, which returns the new OleDbParameter, this one
        ''' returns nothing.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Names.Add(parameterName) : Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly strText As String, objCnn As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            strText = cmdText : objCnn = connection
        End Sub

        ' Jet's "DELETE * FROM" becomes "DELETE FROM". "?" markers bind by position as in OLE DB;
        ' without them the given names bind to "@name" markers.
        Private Function Make() As SqliteCommand
            If objCnn Is Nothing OrElse objCnn.Cnn Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim sql As String = Regex.Replace(strText, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim c As New SqliteCommand(sql, objCnn.Cnn)
            For i As Integer = 0 To Parameters.Values.Count - 1
                Dim p As New SqliteParameter()
                If Not sql.Contains("?") Then p.ParameterName = Parameters.Names(i)
                p.Value = If(Parameters.Values(i), DBNull.Value)
                c.Parameters.Add(p)
            Next
            Return c
        End Function

        ' SQLite's errors reach the callers as OleDbException, as Jet's would.
        Private Function Run(Of T)(ByVal execute As Func(Of SqliteCommand, T)) As T
            Try
                Return execute(Make())
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(c) c.ExecuteNonQuery())
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return Run(Function(c) New OleDbDataReader(c.ExecuteReader()))
        End Function

        Public Function ExecuteScalar() As Object
            Return Run(Function(c) c.ExecuteScalar())
        End Function
    End Class

    ''' <summary>
    ''' Unlike System.Data's OleDbDataReader, this reader has no Dispose and does not implement
    ''' IDisposable, so it cannot sit in a Using block. Close is what closes the SQLite reader.
    ''' </summary>
    Public Class OleDbDataReader
        Private ReadOnly r As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            r = reader
        End Sub

        Public Function Read() As Boolean
            Return r.Read()
        End Function

        Public Sub Close()
            r.Close()
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return r.HasRows
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return r.FieldCount
            End Get
        End Property

        Public Function GetName(ByVal i As Integer) As String
            Return r.GetName(i)
        End Function

        Public Function GetValue(ByVal i As Integer) As Object
            Return r.GetValue(i)
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return r.GetValue(i)
            End Get
        End Property

        ' Field names match without regard to case, as in Jet.
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For i As Integer = 0 To r.FieldCount - 1
                    If String.Equals(r.GetName(i), name, StringComparison.OrdinalIgnoreCase) Then Return r.GetValue(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property
    End Class

End Namespace
