'------------------------------------------------------------------------------
' Stand-in (non-Windows builds only): DAO's DBEngine, made by CreateObject
' through its ProgId. DAO and Jet are not available here; the tables, columns,
' keys and indexes are created for real in an SQLite file through
' Mono.Data.Sqlite. Jet's database password is not implemented.
' Only the members that clsMakeNewMdb calls are provided.
'------------------------------------------------------------------------------
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite

Namespace Dao

    <ProgId("DAO.DBEngine.120")>
    Public Class DBEngine
        ''' <summary>The argument names are DAO's: the program passes them by name.</summary>
        Public Function CreateDatabase(ByVal Name As String, ByVal Locale As String, Optional ByVal [Option] As Object = Nothing) As Database
            If IO.File.Exists(Name) Then Throw New IO.IOException("データベース '" & Name & "' は既に存在します。")
            ' Locale and Option are not read here, unlike DAO, where they set the new file's
            ' collating order and its format or encryption.
            Return New Database(JetSql.FP_OpenFile(Name, True))
        End Function
    End Class

    Public Class Database
        Private g_objCon As SqliteConnection
        Public ReadOnly Property TableDefs As New TableDefs(Me)

        Friend Sub New(ByVal objCon As SqliteConnection)
            g_objCon = objCon
        End Sub

        Public Sub NewPassword(ByVal bstrOld As String, ByVal bstrNew As String)
        End Sub

        Public Function CreateTableDef(ByVal Name As String) As TableDef
            Return New TableDef With {.Name = Name}
        End Function

        Public Sub Execute(ByVal Query As String)
            Using objCmd As SqliteCommand = g_objCon.CreateCommand()
                objCmd.CommandText = JetSql.Translate(Query)
                objCmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            g_objCon.Close()
            g_objCon.Dispose()
        End Sub
    End Class

    Public Class TableDefs
        Private g_objDB As Database

        Friend Sub New(ByVal objDB As Database)
            g_objDB = objDB
        End Sub

        ''' <summary>The table is written to the file here, with its keys and indexes.</summary>
        Public Sub Append(ByVal objTable As TableDef)
            Dim tblCol As New List(Of String)
            For Each fld As Field In objTable.Fields
                tblCol.Add(fld.FP_GetDDL())
            Next
            For Each idx As Index In objTable.Indexes
                If idx.Primary Then tblCol.Add("PRIMARY KEY (" & idx.FP_GetColumns() & ")")
            Next
            g_objDB.Execute("CREATE TABLE [" & objTable.Name & "] (" & String.Join(",", tblCol) & ")")
            For Each idx As Index In objTable.Indexes
                If Not idx.Primary Then
                    g_objDB.Execute("CREATE INDEX [" & objTable.Name & "_" & idx.Name & "] ON [" & objTable.Name & "] (" & idx.FP_GetColumns() & ")")
                End If
            Next
        End Sub
    End Class

    Public Class TableDef
        Public Property Name As String
        Public ReadOnly Property Fields As New Fields
        Public ReadOnly Property Indexes As New Indexes

        Public Function CreateField(ByVal Name As String, ByVal Type As Integer, Optional ByVal Size As Integer = 0) As Field
            Return New Field With {.Name = Name, .Type = Type, .Size = Size}
        End Function

        Public Function CreateIndex(ByVal Name As String) As Index
            Return New Index With {.Name = Name}
        End Function
    End Class

    Public Class Field
        Public Property Name As String
        Public Property Type As Integer
        Public Property Size As Integer
        Public Property Required As Boolean
        Public Property AllowZeroLength As Boolean = True
        Public Property Attributes As Integer

        ''' <summary>DAO types → SQLite declarations that Mono.Data.Sqlite reads back as Jet's .NET types.</summary>
        Friend Function FP_GetDDL() As String
            Dim strType As String
            Dim blnText As Boolean = False
            Select Case Type
                Case 1 : strType = "BIT"
                Case 2 : strType = "TINYINT"
                Case 3 : strType = "SMALLINT"
                Case 4 : strType = "INT"
                Case 6 : strType = "REAL"
                Case 7 : strType = "DOUBLE"
                Case 8 : strType = "DATETIME"
                Case 10 : strType = "VARCHAR(" & Size.ToString() & ")" : blnText = True
                Case 12 : strType = "MEMO" : blnText = True
                ' DAO also accepts other types, such as dbCurrency (5), dbBinary (9) and
                ' dbLongBinary (11), but this stub throws for them.
                Case Else : Throw New NotSupportedException("DataType " & Type.ToString())
            End Select
            ' Attributes is never read, so flags that DAO applies from it, such as
            ' dbAutoIncrField, have no effect here.
            Dim strDDL As String = "[" & Name & "] " & strType
            If blnText Then strDDL &= " COLLATE NOCASE"
            If Required Then strDDL &= " NOT NULL"
            If blnText AndAlso Not AllowZeroLength Then strDDL &= " CHECK([" & Name & "]<>'')"
            Return strDDL
        End Function
    End Class

    Public Class Fields
        Inherits List(Of Field)

        Public Shadows Sub Append(ByVal fld As Field)
            Add(fld)
        End Sub
    End Class

    Public Class Index
        Public Property Name As String
        Public Property Primary As Boolean
        Public ReadOnly Property Fields As New Fields

        Public Function CreateField(ByVal Name As String) As Field
            Return New Field With {.Name = Name}
        End Function

        Friend Function FP_GetColumns() As String
            Return String.Join(",", Fields.Select(Function(f) "[" & f.Name & "]"))
        End Function
    End Class

    Public Class Indexes
        Inherits List(Of Index)

        Public Shadows Sub Append(ByVal idx As Index)
            Add(idx)
        End Sub
    End Class

End Namespace
