' Wraps OLE DB access to a single database file, and EditAdoConnectString must run first because
' every other method uses the connection string it builds. GetDataTableOLE reads a query into a
' DataTable. ExecuteSQL1OLE runs one statement. ExecuteSQL2OLE runs a list of statements in one
' transaction that either commits them all or rolls them all back. GetCommandOLE opens the
' connection and command that the execute methods work on. Failures are reported by a False
' return, not an exception, and the text is left in a field read through prpFatalErrMSG; each call
' clears that text first, so it only ever describes the latest call.
Imports System.IO
Imports System.Data.OleDb

Friend Class clsOleDbIo

    ''' <summary>
    ''' Prefix for connection failures, followed by the exception message.
    ''' </summary>
    Private Const g_cnsMSG001 As String = "データベースに接続できませんでした。"                     ':ADD 20170323
    ''' <summary>
    ''' Prefix for query failures, followed by the exception message and the SQL text.
    ''' </summary>
    Private Const g_cnsMSG002 As String = "データベースの参照に失敗しました。"                       ':ADD 20170323
    ''' <summary>
    ''' Defined but not referenced in this class.
    ''' </summary>
    Private Const g_cnsMSG003 As String = "データベースの更新に失敗しました。"                       ':ADD 20170323

    '-------------------------------------------------------------------------
    ' MDB接続文字列
    '-------------------------------------------------------------------------
    Private g_strMDBConnectionString As String = ""
    ''' <summary>
    ''' Set on failure and cleared at the start of each public call, then read through
    ''' prpFatalErrMSG.
    ''' </summary>
    Private g_strFatalErrMSG As String = ""

    '------------------------------------------------------------------------------
    '●コンストラクタ
    '------------------------------------------------------------------------------
    Public Sub New()

    End Sub

    '------------------------------------------------------------------------------
    '●ADO接続文字列作成
    '------------------------------------------------------------------------------
    Friend Sub EditAdoConnectString(ByVal strFilename As String, _
                                    ByVal strPassword As String)

        ' The upper-cased extension is compared with g_cnsMDB, so both ".mdb" and ".MDB" take the
        ' Jet path. Any other extension, including none, takes the ACE path.
        Dim strExt = Path.GetExtension(strFilename).ToUpper()
        If strExt = g_cnsMDB Then
            ' Jet path: the file path is written unquoted, and the engine type is fixed to 5.
            g_strMDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
            g_strMDBConnectionString = g_strMDBConnectionString & strFilename & ";"
            g_strMDBConnectionString = g_strMDBConnectionString & "Jet OLEDB:Engine Type=5;"
        Else
            ' ACE path: the file path is wrapped in double quotes, so a path containing ';' is
            ' still read as one value.
            g_strMDBConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & """"
            g_strMDBConnectionString = g_strMDBConnectionString & strFilename & """" & ";"
        End If

        ' The password is appended on either path, and strPassword must not be Nothing. For
        ' example, "x" adds "Jet OLEDB:Database Password=x;", and an empty password adds nothing.
        If strPassword.Length <> 0 Then
            g_strMDBConnectionString = g_strMDBConnectionString & "Jet OLEDB:Database Password=" & strPassword & ";"
        End If

    End Sub

    '2013.12.19 ADD START
    '------------------------------------------------------------------------------
    '●AdoDataTable取得（MDB)
    '------------------------------------------------------------------------------
    Friend Function GetDataTableOLE(ByVal strSQL As String, _
                                     ByRef dbTbl As System.Data.DataTable, _
                                     Optional ByVal strWorkTable As String = "ExcelDeOshigoto_TABLE1") As Boolean
        ':ADD 20170323

        Dim dbConnect As OleDb.OleDbConnection
        ' Not opened explicitly, because Fill opens the closed connection itself and closes it
        ' again.
        Dim dadView As OleDbDataAdapter
        Dim dstView As DataSet

        dbConnect = New OleDb.OleDbConnection()

        ' Cleared first, so prpFatalErrMSG reflects only this call.
        g_strFatalErrMSG = String.Empty

        '2013.04.30 ADD
        Try
            '------------------------------------------------------------------------------
            '●コネクション取得
            '------------------------------------------------------------------------------
            dbConnect.ConnectionString = g_strMDBConnectionString
        Catch ex As OleDbException
            'データベースに接続できませんでした。
            g_strFatalErrMSG = g_cnsMSG001 & vbCrLf & ex.Message
            ' Only assigning the connection string happens in this Try, so a failure here comes
            ' from a malformed string, not from opening the file.
            GetDataTableOLE = False
            Exit Function

            '2015.09.04 ADD START ----------------------------
        Catch ex As Exception
            'データベースに接続できませんでした。
            g_strFatalErrMSG = g_cnsMSG001 & vbCrLf & ex.Message
            GetDataTableOLE = False
            Exit Function
            '2015.09.04 ADD E N D ----------------------------
        End Try

        ' Stays False unless Fill succeeds.
        GetDataTableOLE = False

        ' The adapter is given the still-closed connection together with the SQL text.
        dadView = New OleDb.OleDbDataAdapter(strSQL, dbConnect)
        dstView = New DataSet

        Try
            ' Rows are loaded into a DataSet table named strWorkTable, which is created if absent.
            dadView.Fill(dstView, strWorkTable)
            ' dbTbl is replaced only on success. On failure the caller's reference is left as it
            ' was.
            dbTbl = dstView.Tables(strWorkTable)
            GetDataTableOLE = True
        Catch ex As OleDbException
            ' The failing SQL is appended to the message so the caller can show which query
            ' failed.
            g_strFatalErrMSG = g_cnsMSG002 & vbCrLf & ex.Message & vbCrLf & strSQL
        Catch ex As Exception
            g_strFatalErrMSG = g_cnsMSG002 & vbCrLf & ex.Message & vbCrLf & strSQL
        End Try

    End Function
    '2013.12.19 ADD E N D

    '2013.04.30 ADD START
    '------------------------------------------------------------------------------
    '●　OLE接続取得
    '------------------------------------------------------------------------------
    Friend Function GetCommandOLE(ByRef dbCon As OleDb.OleDbConnection, _
                                   ByRef dbCommand As OleDbCommand, _
                                   Optional ByVal blnUseTransaction As Boolean = False, _
                                   Optional ByRef dbTran As OleDbTransaction = Nothing) As Boolean      ':ADD 20170323

        ' Each call builds and opens a new connection, which the caller owns and must close.
        g_strFatalErrMSG = String.Empty

        Try
            '------------------------------------------------------------------------------
            '●コネクション取得
            '------------------------------------------------------------------------------
            dbCon = New OleDb.OleDbConnection(g_strMDBConnectionString)
            ' The connection is opened here, unlike in GetDataTableOLE, because commands run
            ' through ExecuteNonQuery need an open connection.
            dbCon.Open()

            If blnUseTransaction = True Then
                ' The transaction is returned through dbTran and attached to the command, because
                ' OleDb rejects commands on a connection with a pending transaction unless that
                ' transaction is set on them.
                dbTran = dbCon.BeginTransaction()
                dbCommand = dbCon.CreateCommand()
                dbCommand.Transaction = dbTran
            Else
                dbCommand = dbCon.CreateCommand()
            End If

            ' True means dbCon is open and dbCommand is ready. With blnUseTransaction, dbTran is
            ' also started.
            GetCommandOLE = True

        Catch ex As OleDbException
            'データベースに接続できませんでした。
            g_strFatalErrMSG = g_cnsMSG001 & vbCrLf & ex.Message
            GetCommandOLE = False
        Catch ex As Exception
            'データベースに接続できませんでした。
            g_strFatalErrMSG = g_cnsMSG001 & vbCrLf & ex.Message
            GetCommandOLE = False
        End Try

    End Function

    '------------------------------------------------------------------------------
    '●単発更新処理（SQL文ひとつ)
    '------------------------------------------------------------------------------
    Friend Function ExecuteSQL1OLE(ByVal strSQL As String, _
                                    Optional ByRef intCntUpdRows As Integer = 0) As Boolean             ':ADD 20170323
        ':ADD 20170323

        Dim dbCon As OleDb.OleDbConnection = Nothing
        Dim dbCommand As OleDb.OleDbCommand = Nothing

        ' Cleared here, then cleared again inside GetCommandOLE, whose connection message then
        ' survives a failed open.
        g_strFatalErrMSG = String.Empty

        '------------------------------------------------------------------------------
        '●コネクション取得
        '------------------------------------------------------------------------------
        If GetCommandOLE(dbCon, dbCommand, False) = False Then
            ' The connection failure text set by GetCommandOLE is left for the caller.
            ExecuteSQL1OLE = False
            Exit Function
        End If

        ' Stays False unless the statement runs without an exception.
        ExecuteSQL1OLE = False

        Try
            dbCommand.CommandText = strSQL

            ' The affected row count goes back through intCntUpdRows; for example, an UPDATE
            ' matching 3 rows gives 3. If the statement throws, the caller's value is left
            ' unchanged.
            intCntUpdRows = dbCommand.ExecuteNonQuery

            ExecuteSQL1OLE = True

        Catch ex As OleDbException
            g_strFatalErrMSG = ex.Message & vbCrLf & strSQL
        Catch ex As Exception
            g_strFatalErrMSG = ex.Message & vbCrLf & strSQL
        Finally
            ' Runs on success and failure alike, so the connection opened by GetCommandOLE is
            ' always closed.
            If dbCon IsNot Nothing Then
                dbCon.Close()
            End If
            dbCon = Nothing
        End Try

    End Function
    '2013.04.30 ADD E N D

    '2013.04.30 ADD START
    '------------------------------------------------------------------------------
    '●複数更新実行(SQL１文単位でRollback可）
    '------------------------------------------------------------------------------
    Friend Function ExecuteSQL2OLE(ByRef tblSQL() As String) As Boolean

        ' Owned by this call: opened through GetCommandOLE and closed in Finally.
        Dim dbCon As OleDb.OleDbConnection = Nothing
        Dim dbCommand As OleDbCommand = Nothing
        Dim dbTran As OleDb.OleDbTransaction = Nothing
        Dim strSQL As String = String.Empty

        g_strFatalErrMSG = String.Empty

        ' An empty list counts as success without opening a connection. tblSQL itself must not be
        ' Nothing.
        If tblSQL.Length = 0 Then
            '-----------------------------------------------------------------
            ' 最終更新対象がない場合(正常終了）
            '-----------------------------------------------------------------
            ExecuteSQL2OLE = True
            Exit Function
        End If

        '------------------------------------------------------------------------------
        '●コネクション取得
        '------------------------------------------------------------------------------
        If GetCommandOLE(dbCon, dbCommand, True, dbTran) = False Then
            ' The transaction flag is requested so that all statements commit together.
            ExecuteSQL2OLE = False
            Exit Function
        End If

        ' Stays False unless every statement and the commit succeed.
        ExecuteSQL2OLE = False

        Try

            ' strSQL lives outside the loop so the catch blocks can report the statement that
            ' threw. For example, if the 2nd of 3 statements fails, the message ends with the 2nd,
            ' and none of the three is kept.
            For Each strSQL In tblSQL

                dbCommand.CommandText = strSQL
                ' Row counts are not collected on this path.
                dbCommand.ExecuteNonQuery()

            Next

            'コミット
            dbTran.Commit()

            ExecuteSQL2OLE = True

        Catch ex As OleDbException
            g_strFatalErrMSG = ex.Message & vbCrLf & strSQL
            ' Rollback undoes every statement already run in this call.
            If dbTran IsNot Nothing Then
                dbTran.Rollback()
            End If
        Catch ex As Exception
            g_strFatalErrMSG = ex.Message & vbCrLf & strSQL
            If dbTran IsNot Nothing Then
                dbTran.Rollback()
            End If
        Finally
            If dbCon IsNot Nothing Then
                ' Closes the connection after commit or rollback.
                dbCon.Close()
            End If
            dbCon = Nothing
        End Try

    End Function
    '2013.04.30 ADD E N D

    '2013.04.30 ADD START
    '------------------------------------------------------------------------------
    '●複数更新実行(SQL１文単位でRollback可）（引数あり検証中）
    '------------------------------------------------------------------------------
    Friend Function ExecuteSQL2OLE(ByRef dbCommand As OleDb.OleDbCommand, _
                                    ByRef dbTran As OleDb.OleDbTransaction, _
                                    ByRef tblSQL() As String) As Boolean

        ' This overload works on the caller's command and transaction and never opens or closes a
        ' connection, so cleanup stays with the caller. dbTran must be the transaction set on
        ' dbCommand.
        Dim strSQL As String = String.Empty

        g_strFatalErrMSG = String.Empty

        ' Returns at once on an empty list, so the caller's transaction is neither committed nor
        ' rolled back here.
        If tblSQL.Length = 0 Then
            '-----------------------------------------------------------------
            ' 最終更新対象がない場合(正常終了）
            '-----------------------------------------------------------------
            Return True
        End If

        ' Stays False unless every statement and the commit succeed.
        ExecuteSQL2OLE = False

        Try

            ' As in the other overload, strSQL identifies the failing statement in the message.
            For Each strSQL In tblSQL

                dbCommand.CommandText = strSQL
                dbCommand.ExecuteNonQuery()

            Next

            'コミット
            dbTran.Commit()

            ' After Commit, and likewise after Rollback, dbTran is finished, so further work needs
            ' a new transaction.
            ExecuteSQL2OLE = True

        Catch ex As OleDbException
            g_strFatalErrMSG = ex.Message & vbCrLf & strSQL
            If dbTran IsNot Nothing Then
                dbTran.Rollback()
            End If
        Catch ex As Exception
            g_strFatalErrMSG = ex.Message & vbCrLf & strSQL
            If dbTran IsNot Nothing Then
                dbTran.Rollback()
            End If
        End Try

    End Function
    '2013.04.30 ADD E N D

    '------------------------------------------------------------------------------
    '●FatalErrMSGプロパティ
    '------------------------------------------------------------------------------
    Friend ReadOnly Property prpFatalErrMSG() As String
        Get
            ' The text of the latest failure, or an empty string after a successful call.
            prpFatalErrMSG = g_strFatalErrMSG
        End Get
    End Property

End Class
