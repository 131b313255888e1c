'------------------------------------------------------------------------------
' Stand-in (non-Windows builds only): System.Data.OleDb for the Jet/ACE provider.
' Jet and ACE are not available here. These classes hand the real work on to
' SQLite through Mono.Data.Sqlite; the database file keeps its .mdb name but
' is an SQLite file. Jet's database password is not implemented.
' Only the members that the program calls are provided.
'------------------------------------------------------------------------------
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits Common.DbException

        Public Sub New(ByVal strMessage As String, Optional ByVal exInner As Exception = Nothing)
            MyBase.New(strMessage, exInner)
        End Sub
    End Class

    ''' <summary>Jet SQL → SQLite: date literals and IsNull(), never inside quoted text.</summary>
    Friend Module JetSql
        Private ReadOnly g_rgxDate As New Regex("#(\d{4})[-/](\d{1,2})[-/](\d{1,2})(?: (\d{1,2})[:.](\d{2})[:.](\d{2}))?#")
        Private ReadOnly g_rgxIsNull As New Regex("\bIsNull\s*\(([^()']*)\)", RegexOptions.IgnoreCase)

        Friend Function Translate(ByVal strSQL As String) As String
            Dim sb As New Text.StringBuilder
            Dim tblPart() As String = strSQL.Split("'"c)
            For i As Integer = 0 To tblPart.GetUpperBound(0)
                If i > 0 Then sb.Append("'")
                ' 偶数番目が引用符の外
                If i Mod 2 = 0 Then
                    Dim s As String = g_rgxDate.Replace(tblPart(i), AddressOf FP_DateText)
                    sb.Append(g_rgxIsNull.Replace(s, "(($1) IS NULL)"))
                Else
                    sb.Append(tblPart(i))
                End If
            Next
            Return sb.ToString()
        End Function

        Private Function FP_DateText(ByVal m As Match) As String
            Dim strDate As String = String.Format("{0}-{1:00}-{2:00}", m.Groups(1).Value, CInt(m.Groups(2).Value), CInt(m.Groups(3).Value))
            If m.Groups(4).Success Then
                strDate &= String.Format(" {0:00}:{1}:{2}", CInt(m.Groups(4).Value), m.Groups(5).Value, m.Groups(6).Value)
            End If
            Return "'" & strDate & "'"
        End Function

        ''' <summary>Opens an existing SQLite file the way Jet opens an .mdb: a missing or foreign file fails.</summary>
        Friend Function FP_OpenFile(ByVal strFile As String, ByVal blnCreate As Boolean) As SqliteConnection
            If Not blnCreate Then
                If Not IO.File.Exists(strFile) Then Throw New OleDbException("ファイル '" & strFile & "' が見つかりません。")
                Dim bytHead(15) As Byte
                Using fs As New IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    fs.Read(bytHead, 0, 16)
                End Using
                If Text.Encoding.ASCII.GetString(bytHead) <> "SQLite format 3" & ChrW(0) Then
                    Throw New OleDbException("認識できないデータベース形式です。'" & strFile & "'")
                End If
            End If
            Dim objCon As New SqliteConnection("Data Source=" & strFile & ";Version=3")
            objCon.Open()
            Return objCon
        End Function
    End Module

    Public Class OleDbConnection

        Private g_strConnectionString As String = ""
        Private g_strFile As String = ""
        Friend g_objCon As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal strConnectionString As String)
            ConnectionString = strConnectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return g_strConnectionString
            End Get
            Set(value As String)
                Dim m As Match = Regex.Match(value, "Data Source=(""[^""]*""|[^;]*)", RegexOptions.IgnoreCase)
                If Not m.Success Then Throw New OleDbException("Data Source が指定されていません。")
                ' Only Data Source is taken. Provider and any other keywords are neither checked
                ' nor used, whereas the real OleDbConnection rejects a connection string that has
                ' no Provider.
                g_strFile = m.Groups(1).Value.Trim(""""c)
                g_strConnectionString = value
            End Set
        End Property

        Friend ReadOnly Property IsOpen As Boolean
            Get
                Return g_objCon IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            Try
                ' Calling Open on a connection that is already open replaces g_objCon with a new
                ' connection, whereas the real OleDbConnection throws InvalidOperationException.
                g_objCon = FP_OpenFile(g_strFile, False)
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Sub Close()
            If g_objCon IsNot Nothing Then
                g_objCon.Close()
                g_objCon.Dispose()
                g_objCon = Nothing
            End If
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            ' On a closed connection, g_objCon is Nothing, so this fails with
            ' NullReferenceException, whereas the real OleDbConnection throws
            ' InvalidOperationException.
            Return New OleDbTransaction(g_objCon.BeginTransaction())
        End Function

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand With {.Connection = Me}
        End Function
    End Class

    Public Class OleDbTransaction
        Friend g_objTran As SqliteTransaction

        Friend Sub New(ByVal objTran As SqliteTransaction)
            g_objTran = objTran
        End Sub

        Public Sub Commit()
            g_objTran.Commit()
        End Sub

        Public Sub Rollback()
            g_objTran.Rollback()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        ''' <summary>Values bind to the ? placeholders in order; the name is ignored as in OLE DB.</summary>
        Public Sub AddWithValue(ByVal strName As String, ByVal objValue As Object)
            Add(objValue)
        End Sub
    End Class

    Public Class OleDbCommand

        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Function FP_MakeSqliteCommand() As SqliteCommand
            Dim objCmd As SqliteCommand = Connection.g_objCon.CreateCommand()
            objCmd.CommandText = Translate(CommandText)
            If Transaction IsNot Nothing Then objCmd.Transaction = Transaction.g_objTran
            For Each objValue As Object In Parameters
                objCmd.Parameters.Add(New SqliteParameter With {.Value = objValue})
            Next
            Return objCmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Try
                Using objCmd As SqliteCommand = FP_MakeSqliteCommand()
                    Return objCmd.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal strSQL As String, ByVal objCon As OleDbConnection)
            SelectCommand = New OleDbCommand With {.CommandText = strSQL, .Connection = objCon}
        End Sub

        ''' <summary>A closed connection is opened for the read and closed again, as OLE DB does.</summary>
        Public Function Fill(ByVal dst As DataSet, ByVal strTable As String) As Integer
            Dim objCon As OleDbConnection = SelectCommand.Connection
            Dim blnOpened As Boolean = Not objCon.IsOpen
            Try
                If blnOpened Then objCon.Open()
                Using objCmd As SqliteCommand = SelectCommand.FP_MakeSqliteCommand()
                    Using dad As New SqliteDataAdapter(objCmd)
                        Return dad.Fill(dst, strTable)
                    End Using
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            Finally
                If blnOpened Then objCon.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
