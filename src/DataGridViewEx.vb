Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Security.Permissions
Imports System.Windows.Forms

''' <summary>
''' Enter moves to the next cell the way Tab does, instead of moving down a row.
''' </summary>
Public Class DataGridViewEx
    Inherits DataGridView

    <UIPermission(SecurityAction.Demand, Window:=UIPermissionWindow.AllWindows)>
    Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
        'エンターキーは処理を書き換え、かつタブキーの処理を行う
        If (keyData And Keys.KeyCode) = Keys.Enter Then
            ' Passing the full keyData keeps Shift, so Shift+Enter moves backward.
            Return Me.ProcessTabKey(keyData)
        End If

        Return MyBase.ProcessDialogKey(keyData)
    End Function

    <SecurityPermission(SecurityAction.Demand, Flags:=SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
        'エンターキーは処理を書き換え、かつタブキーの処理を行う
        If e.KeyCode = Keys.Enter Then
            Return Me.ProcessTabKey(e.KeyCode)
        End If

        Return MyBase.ProcessDataGridViewKey(e)
    End Function
End Class
