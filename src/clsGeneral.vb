' Shared helpers that test whether a SQL Server connection string can open a connection, and show
' messages through the application's own modal message forms.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient


Public Class clsGeneral

    ''' <summary>
    ''' Returns a boxed Boolean that is True only when Open succeeds, so any exception, including
    ''' one from a malformed connection string, yields False.
    ''' </summary>
    Public Shared Function CheckConnection(ByVal strConnection As String) As Object
        Dim sqlConnCheck As SqlConnection
        Dim boolCheck As Boolean = False

        Try
            sqlConnCheck = New SqlConnection(strConnection)
            sqlConnCheck.Open()

            boolCheck = True
        Catch ex As Exception
            boolCheck = False
        Finally
            ' The variable stays Nothing when the constructor throws, so this check guards Close
            ' and Dispose.
            If Not sqlConnCheck Is Nothing Then
                sqlConnCheck.Close()
                sqlConnCheck.Dispose()
            End If
        End Try

        Return boolCheck
    End Function


    Public Shared Sub ShowMsg(ByVal strMsg As String)
        ' This overload always uses the caption "Information".
        Dim msbBox As New frmMsbBox(strMsg, "Information")

        msbBox.ShowDialog()
    End Sub
    Public Shared Sub ShowMsg(ByVal strMsg As String, ByVal strCaption As String)
        Dim msbBox As New frmMsbBox(strMsg, strCaption)

        msbBox.ShowDialog()
    End Sub
    Public Shared Function ShowMsg(ByVal strMsg As String, ByVal strCaption As String, _
                                   ByVal msgButton As MessageBoxButtons) As DialogResult
        ' The caller gets whatever DialogResult the yes/no form sets when its modal dialog closes.
        Dim msbBoxYesNo As New frmMsbBoxYesNo(strMsg, strCaption)

        Return msbBoxYesNo.ShowDialog
    End Function

End Class
