' A form that loads the archive list and selects archive 2 on load. It fills ArcFiles3 for
' whichever archive is chosen. Its buttons pass a full copy (after the user confirms), a single
' copy or a statistics request on to ArcFiles3.
Imports System
Imports System.Windows.Forms
Imports sync.sqlservers


Public Class CopyArcs
    Inherits System.Windows.Forms.Form

    Private Sub ButCopyArcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCopyArcs.Click
        If MsgBox("Cинхронизация файлов может происходить очень долго" & vbCrLf & "Начать синхронизацию базы данных?", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, "Администратор") = MsgBoxResult.Ok Then
            Me.ArcFiles3.Arcs_Copy(True)

        End If
    End Sub

    Private Sub ButCopyOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCopyOne.Click
        Me.ArcFiles3.Arcs_Copy(False)
    End Sub

    Private Sub ButStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButStat.Click
        Me.ArcFiles3.Arcs_Info()
    End Sub

    Private Sub ButExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButExit.Click
        Me.Close()
    End Sub

    Private Sub CopyArcs_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.ProgramMainArcsTableAdapter.FillArcs(Me.MyPrograms.ProgramMainArcs)
        Me.Arc1.SelectedValue = 2
        ' The handler is called directly, so ArcFiles3 is filled for the first selection without
        ' waiting for the event.
        Me.Arc1_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private Sub Arc1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Arc1.SelectedIndexChanged
        ' SelectedValue is converted to Long, so the archive list must bind numeric ids as its
        ' values.
        Dim ArcID As Long = Me.Arc1.SelectedValue

        Me.ArcFiles3.Fill(ArcID)
    End Sub
End Class
