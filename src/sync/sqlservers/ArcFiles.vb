Namespace sync.sqlservers
Public Class ArcFiles

    Public ReadOnly Property ArcMain1() As String
        Get
            ' The control must sit on a CopyArcs form; the path is read from its Arc1 box on every
            ' call.
            Dim frm As CopyArcs = Me.ParentForm
            Return frm.Arc1.Text
        End Get
    End Property

    Public Sub Fill(ParentArcID As Int64)
        ' Clearing first makes a refill for another ParentArcID replace the rows rather than add
        ' to them.
        Me.Program_ArcFoldersTableAdapter.ClearBeforeFill = True
        ' Mono's grid keeps its rows in step with the table only while it has no add row of its
        ' own, so rows are added with the navigator's Добавить.
        DataGridView1.AllowUserToAddRows = False
        Me.Program_ArcFoldersTableAdapter.Fill(MyPrograms.Program_ArcFolders, ParentArcID)
    End Sub

    Private Sub ArcFiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BindingNavigator2.BindingSource = ProgramArcFoldersBindingSource
        SetColor_GridRow()
    End Sub

    Private Sub ListArcBindingSource_CurrentItemChanged(sender As Object, e As EventArgs) Handles ProgramArcFoldersBindingSource.CurrentItemChanged
        ' Mono's grid commits the row it leaves as the move makes the next one current, so every
        ' changed or added row is written, not only the current one.
        For Each row As MyPrograms.Program_ArcFoldersRow In MyPrograms.Program_ArcFolders.Select("", "", DataViewRowState.ModifiedCurrent Or DataViewRowState.Added)
            Program_ArcFoldersTableAdapter.Update(row)
        Next
    End Sub

    Private Sub ProgramArcFoldersBindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles ProgramArcFoldersBindingSource.ListChanged
        ' Mono's grid adds a row at its end at each ItemAdded, and the view raises it again as the
        ' navigator's new row is committed: that second row, which no item is bound to, goes.
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded AndAlso DataGridView1.Rows.Count > ProgramArcFoldersBindingSource.Count Then
            DataGridView1.Rows.RemoveAt(DataGridView1.Rows.Count - 1)
        End If
    End Sub

    Private Sub DataGridView1_Validated(sender As Object, e As EventArgs) Handles DataGridView1.Validated
        ' A row still being edited or added is committed, and so written, as the focus leaves the
        ' grid for one of the form's buttons, as it is when another row is clicked.
        ProgramArcFoldersBindingSource.EndEdit()
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As System.Object, e As System.EventArgs) Handles BindingNavigatorDeleteItem1.Click
        If sender.text = "Удалить" AndAlso MsgBox("Удалить запись?", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Админ") = MsgBoxResult.Ok Then
            Dim drv As DataRowView = TryCast(ProgramArcFoldersBindingSource.Current(), DataRowView)
            Dim row As MyPrograms.Program_ArcFoldersRow = drv.Row
            Me.Program_ArcFoldersTableAdapter.Delete(row.ArcID)
        End If
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As System.EventArgs) Handles DataGridView1.DoubleClick
        Dim drv As DataRowView = TryCast(ProgramArcFoldersBindingSource.Current(), DataRowView)
        ' An empty grid has no current row, and so no folder to copy to.
        If drv Is Nothing Then Exit Sub
        Dim row As MyPrograms.Program_ArcFoldersRow = TryCast(drv.Row, MyPrograms.Program_ArcFoldersRow)
        Dim frm As New CopyFolder()
        frm.Arc1.Text = ArcMain1
        frm.Arc2.Text = row.FolderArc
        frm.Show()
    End Sub

    Private Sub SetColor_GridRow()
        Dim dgvrow As DataGridViewRow

        For Each dgvrow In DataGridView1.Rows
            If Not dgvrow.IsNewRow Then
                ' Rows with a null flag are skipped and keep their current colour.
                If dgvrow.Cells(0).Value IsNot System.DBNull.Value Then
                    If dgvrow.Cells(0).Value = True Then
                        dgvrow.DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 192)
                    Else
                        dgvrow.DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            End If
        Next
    End Sub

    Public Function Arcs_Copy(Optional flagCopyAll As Boolean = True) As Int64
        If flagCopyAll Then
            Dim r As DataGridViewRow
            Dim row As MyPrograms.Program_ArcFoldersRow
            For Each r In DataGridView1.Rows
                If Not r.IsNewRow Then
                    row = TryCast(r.DataBoundItem.row, MyPrograms.Program_ArcFoldersRow)
                    If Not row Is Nothing Then
                        ' Rows that are switched off, or whose folder matches the main archive
                        ' ignoring case, are skipped so the archive is never copied onto itself.
                        If row.IsOn And Not ArcMain1.ToLower = row.FolderArc.ToLower Then
                            Dim frm As New CopyFolder
                            frm.Arc1.Text = ArcMain1
                            frm.Arc2.Text = row.FolderArc
                            Dim countcopy = frm.StartCopy()

                            Dim mess$ = countcopy & " файлов скопировано"
                            Program_ArcFoldersTableAdapter.UpdateStatus(mess, Now, row.ArcID)
                            ' Cell 3 is the StatusArc column in the grid's column order, so the
                            ' new status shows without a refill.
                            r.Cells(3).Value = mess
                        End If
                    End If
                End If
            Next
            MsgBox("Данные скопированы!", MsgBoxStyle.Information, "Администратор")
        Else
            ' With flagCopyAll False, only the current row's copy window opens, as on a
            ' double-click.
            DataGridView1_DoubleClick(Nothing, Nothing)
        End If

    End Function
    Public Function Arcs_Info() As Int64
        Dim r As DataGridViewRow
        Dim row As MyPrograms.Program_ArcFoldersRow
        For Each r In DataGridView1.Rows
            If Not r.IsNewRow Then
                row = TryCast(r.DataBoundItem.row, MyPrograms.Program_ArcFoldersRow)
                If Not row Is Nothing Then
                    ' Same filter as in Arcs_Copy: only enabled folders that differ from the main
                    ' archive, ignoring case.
                    If row.IsOn And Not ArcMain1.ToLower = row.FolderArc.ToLower Then
                        Dim Kol = AsyncArcInfo.Main(ArcMain1, row.FolderArc)

                        Dim mess$ = "OK"
                        ' A count of zero means every file is current, so the status stays "OK".
                        If Kol <> 0 Then
                            mess = Kol & " файлам требуется обновление"
                        End If
                        Program_ArcFoldersTableAdapter.UpdateStatus(mess, Now, row.ArcID)
                        r.Cells(3).Value = mess
                    End If
                End If
            End If
        Next
        MsgBox("Данные получены!", MsgBoxStyle.Information, "Администратор")
    End Function
End Class
End Namespace
