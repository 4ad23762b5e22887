''' <summary>Makes the desktop shortcut that starts the catalog, under the name the user gives.</summary>
Public Class CreateShortcut
    Inherits System.Windows.Forms.Form

    Friend WithEvents ShortcutName As New TextBox
    Friend WithEvents OK_Button As New Button
    Friend WithEvents Cancel_Button As New Button

    ''' <summary>
    ''' The dialog is built in code. Cancel_Button carries DialogResult.Cancel, so it and Escape
    ''' close the form, while OK_Button has no DialogResult of its own and closes the form only
    ''' through its click handler.
    ''' </summary>
    Public Sub New()
        Text = "Создать иконку для запуска"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(360, 100)
        Dim caption As New Label With {.Text = "Имя иконки на рабочем столе:", .Location = New Point(12, 12), .AutoSize = True}
        ShortcutName.SetBounds(12, 32, 336, 20)
        OK_Button.SetBounds(192, 64, 75, 23)
        OK_Button.Text = "OK"
        Cancel_Button.SetBounds(273, 64, 75, 23)
        Cancel_Button.Text = "Отмена"
        Cancel_Button.DialogResult = DialogResult.Cancel
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
        Controls.AddRange({caption, ShortcutName, OK_Button, Cancel_Button})
    End Sub

    Private Sub CreateShortcut_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The box starts with the value read for "App.ShortcutName", and the user may change it
        ' before pressing OK or Enter.
        ShortcutName.Text = Config.GetValue("App.ShortcutName", GetType(String), False)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' When CreateShortCutOnDesktop returns False the dialog stays open with the name kept, so
        ' the user can edit it and retry or cancel; only success sets DialogResult.OK, which
        ' closes the form.
        If Setup.CreateShortCutOnDesktop("", True, ShortcutName.Text) Then
            MsgBox("Иконка для запуска каталога создана!", MsgBoxStyle.Information, "Администратор")
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
