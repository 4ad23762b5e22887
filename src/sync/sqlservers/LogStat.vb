' A form that fills the Program_Log table of its dataset through a table adapter, shows it in a
' grid with a navigator, and opens a row's text in a message box on double-click. A current-item
' handler writes an edited or new row back through the same adapter.
Namespace sync.sqlservers
Public Class LogStat


    Public Sub Fill()
        Me.Program_LogTableAdapter.Fill(Me.DataSetLOG.Program_Log)

    End Sub
    Public Sub Clear()


    End Sub
    Private Sub LogStat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Mono's grid keeps its rows in step with a filled table only while it has no add row.
        DataGridView1.AllowUserToAddRows = False
        Me.Program_LogTableAdapter.Fill(Me.DataSetLOG.Program_Log)
        ' The add row is turned back on only after the fill, so users can still append entries.
        DataGridView1.AllowUserToAddRows = True
        Me.BindingNavigator2.BindingSource = Me.ProgramLogBindingSource
    End Sub

    Private Sub sync_databasesBindingSource_CurrentItemChanged(sender As System.Object, e As System.EventArgs)
        Dim emp_oneView As DataRowView = TryCast(Me.BindingSource1.Current, DataRowView)
        ' Only modified or added rows reach the adapter, so moving past an unchanged row writes
        ' nothing.
        If emp_oneView.Row.RowState = DataRowState.Modified Or emp_oneView.Row.RowState = DataRowState.Added Then
            Program_LogTableAdapter.Update(emp_oneView.Row)
        End If
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As System.Object, e As System.EventArgs)
        ' The caption is checked before the OK/Cancel prompt.
        If sender.text = "Удалить" Then
            If MsgBox("Удалить запись?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Админ") = MsgBoxResult.Ok Then
                Dim emp_oneView As DataRowView = TryCast(Me.BindingSource1.Current, DataRowView)

            End If

        End If

    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As System.EventArgs) Handles DataGridView1.DoubleClick
        ' An empty grid has no current row, so nothing is shown.
        If DataGridView1.CurrentRow IsNot Nothing Then
            MsgBox(MyLog.GetTextRow(DataGridView1, DataGridView1.CurrentRow.Index), MsgBoxStyle.Information, "Admin")
        End If
    End Sub
End Class
End Namespace
