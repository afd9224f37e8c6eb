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
            Return Me.ProcessTabKey(e.KeyData)
        End If
        ' Mono deletes the selected rows without the UserDeletingRow and UserDeletedRow that
        ' Windows raises for each, so they are raised here.
        If e.KeyCode = Keys.Delete AndAlso AllowUserToDeleteRows AndAlso Not IsCurrentCellInEditMode Then
            For Each row As DataGridViewRow In SelectedRows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
                Dim deleting As New DataGridViewRowCancelEventArgs(row)
                OnUserDeletingRow(deleting)
                If Not deleting.Cancel Then
                    Rows.Remove(row)
                    OnUserDeletedRow(New DataGridViewRowEventArgs(row))
                End If
            Next
            Return True
        End If

        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    ' Mono's combo cells keep and show the chosen item's text, where Windows keeps its value and
    ' shows its text; these keep the Windows behaviour for cells bound to a DataTable.
    Private comboEditing As ComboBox

    Protected Overrides Sub OnEditingControlShowing(e As DataGridViewEditingControlShowingEventArgs)
        comboEditing = TryCast(e.Control, DataGridViewComboBoxEditingControl)
        MyBase.OnEditingControlShowing(e)
    End Sub

    Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
        If comboEditing IsNot Nothing AndAlso comboEditing.SelectedValue IsNot Nothing Then Me(e.ColumnIndex, e.RowIndex).Value = comboEditing.SelectedValue
        comboEditing = Nothing
        MyBase.OnCellEndEdit(e)
    End Sub

    Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
        Dim cell As DataGridViewComboBoxCell = If(e.RowIndex < 0, Nothing, TryCast(Me(e.ColumnIndex, e.RowIndex), DataGridViewComboBoxCell))
        Dim table As DataTable = If(cell Is Nothing, Nothing, TryCast(cell.DataSource, DataTable))
        If table IsNot Nothing AndAlso e.Value IsNot Nothing Then
            Dim found As DataRow = table.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) r(cell.ValueMember).ToString() = e.Value.ToString())
            If found IsNot Nothing Then e.Value = found(cell.DisplayMember)
        End If
        MyBase.OnCellFormatting(e)
    End Sub

    ' Mono's grid inserts a cell set here in front of the one in its place, which Windows replaces;
    ' the cell pushed aside is dropped again.
    Default Public Overloads Property Item(columnIndex As Integer, rowIndex As Integer) As DataGridViewCell
        Get
            Return MyBase.Item(columnIndex, rowIndex)
        End Get
        Set(value As DataGridViewCell)
            MyBase.Item(columnIndex, rowIndex) = value
            If Rows(rowIndex).Cells.Count > Columns.Count Then Rows(rowIndex).Cells.RemoveAt(columnIndex + 1)
        End Set
    End Property

    Default Public Overloads Property Item(columnName As String, rowIndex As Integer) As DataGridViewCell
        Get
            Return MyBase.Item(columnName, rowIndex)
        End Get
        Set(value As DataGridViewCell)
            Me(Columns(columnName).Index, rowIndex) = value
        End Set
    End Property

    ' Mono draws no text in a cell lower than its text's line (Latin and Japanese text may come from
    ' two fonts of different heights), where Windows clips the text. The rows of this program are
    ' made after the grid's window, from this template.
    Protected Overrides Sub OnHandleCreated(e As EventArgs)
        RowTemplate.Height = Math.Max(RowTemplate.Height, TextRenderer.MeasureText("0表", If(If(RowsDefaultCellStyle.Font, DefaultCellStyle.Font), Font)).Height + 4)
        MyBase.OnHandleCreated(e)
    End Sub
End Class
