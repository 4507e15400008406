Imports System.Configuration
Imports System.Web
Imports Mono.Data.Sqlite
Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.SqlDataLayer

    ''' <summary>
    ''' The SQLite database named by the "ServiceEntry" connection string. Values go in as
    ''' parameters @p0, @p1, ... in the order given.
    ''' </summary>
    Public Module Db

        ''' <summary>
        ''' Opens a new connection on each call, and the caller owns it and must dispose it. The
        ''' |DataDirectory| token in the configured string is replaced with the application's root
        ''' path followed by App_Data/.
        ''' </summary>
        Public Function Connect() As SqliteConnection
            Dim text As String = ConfigurationManager.ConnectionStrings("ServiceEntry").ConnectionString
            Dim connection As New SqliteConnection(text.Replace("|DataDirectory|", HttpRuntime.AppDomainAppPath & "App_Data/"))
            connection.Open()
            Return connection
        End Function

        Private Function Command(connection As SqliteConnection, sql As String, values() As Object) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Opens and disposes its own connection. The table stays usable afterwards because Load
        ''' has already copied every row before the reader and connection close.
        ''' </summary>
        Public Function Query(sql As String, ParamArray values() As Object) As DataTable
            Using connection As SqliteConnection = Connect()
                Return Query(connection, sql, values)
            End Using
        End Function

        Public Function Query(connection As SqliteConnection, sql As String, ParamArray values() As Object) As DataTable
            Dim table As New DataTable()
            Using reader As SqliteDataReader = Command(connection, sql, values).ExecuteReader()
                table.Load(reader)
            End Using
            Return table
        End Function

        ''' <summary>
        ''' Returns the first column of the first row, or Nothing when the query yields no rows. The
        ''' connection is closed on return.
        ''' </summary>
        Public Function Scalar(sql As String, ParamArray values() As Object) As Object
            Using connection As SqliteConnection = Connect()
                Return Scalar(connection, sql, values)
            End Using
        End Function

        Public Function Scalar(connection As SqliteConnection, sql As String, ParamArray values() As Object) As Object
            Return Command(connection, sql, values).ExecuteScalar()
        End Function

        ''' <summary>
        ''' Returns the number of rows changed. No overload opens its own connection, so callers
        ''' always pass one.
        ''' </summary>
        Public Function Execute(connection As SqliteConnection, sql As String, ParamArray values() As Object) As Integer
            Return Command(connection, sql, values).ExecuteNonQuery()
        End Function

    End Module

    Public Class UserProfileDAL

        ''' <summary>The user's add and edit rights on a screen of a module.</summary>
        Public Function GetUserRightsByUniqueid(userCode As String, moduleCode As String, uniqueId As String, hoCode As String) As UserRightsDto
            ' When no USER_RIGHTS row matches, the Dto is returned as constructed, with neither
            ' right set here.
            Dim rights As New UserRightsDto()
            Dim dt As DataTable = Query("SELECT UR_ADD, UR_EDIT FROM USER_RIGHTS WHERE US_CODE = @p0 AND UR_MODULE = @p1 AND UR_UNIQUEID = @p2 AND MH_CODE = @p3", userCode, moduleCode, uniqueId, hoCode)
            If dt.Rows.Count > 0 Then
                ' Only "Y" grants a right, and a null column reads as "" and denies it. Only the
                ' first matching row is used.
                rights.Add = dt.Rows(0)("UR_ADD").ToString() = "Y"
                rights.Edit = dt.Rows(0)("UR_EDIT").ToString() = "Y"
            End If
            Return rights
        End Function

    End Class

End Namespace
