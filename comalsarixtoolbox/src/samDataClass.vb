Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Public Class samDataClass
    Dim connString As String
    Dim myConnection As SqlConnection
    Dim oTransaction As SqlTransaction

    Public Sub New(ByVal conString As String)
        connString = conString
    End Sub

    Public Property ConnDataString() As String
        Get
            Return connString
        End Get
        Set(ByVal Value As String)
            connString = Value
        End Set
    End Property


    Private Function insertTODB(ByVal sql As String) As Integer
        Dim rows As Integer
        Dim mysqlInstance As New SqlConnection(connString)
        mysqlInstance.Open()

        Dim sqlCOmm As New SqlCommand(sql)
        sqlCOmm.Connection = mysqlInstance
        rows = sqlCOmm.ExecuteNonQuery()
        mysqlInstance.Close()
        Return rows
    End Function

    Public Sub commitTransaction()
        If myConnection.State = ConnectionState.Open Then
            oTransaction.Commit()
        End If
    End Sub

    Public Sub RunSQLTransaction(ByVal myConnString As String, ByVal sqlStmt As String, Optional ByVal autoCommit As Boolean = True)
        Dim oCMD As SqlCommand
        If myConnection Is Nothing Then
            myConnection = New SqlConnection(myConnString)
            myConnection.Open()
        Else
            If myConnection.State = ConnectionState.Broken Then
                myConnection.Close()
                myConnection.Open()
            ElseIf myConnection.State = ConnectionState.Closed Then
                myConnection.Open()
            End If
        End If

        'Start a new transaction, or go on with the one still waiting for commitTransaction
        oCMD = myConnection.CreateCommand
        If oTransaction Is Nothing OrElse oTransaction.Connection Is Nothing Then
            oTransaction = myConnection.BeginTransaction(IsolationLevel.ReadCommitted)
        End If

        'enroll the command in a transaction
        oCMD.Transaction = oTransaction


        Try
            ' Execute the Transact_SQL statment 
            oCMD.CommandText = sqlStmt
            oCMD.ExecuteNonQuery()

            'This commit your transaction
            If autoCommit Then
                oTransaction.Commit()
            End If
        Catch ex As Exception
            'if the command fails, rollback is issued

            Try
                oTransaction.Rollback()
            Catch myexp As SqlException
                'The error condition is recorded in myexp.Message
                'If the connection is closed or broken (the system fails) 
                ' this method causes an exception to be thrown
            End Try
            ' The caller learns that the statement failed
            Throw
        End Try
    End Sub

End Class
