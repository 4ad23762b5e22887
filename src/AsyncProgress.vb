''' <summary>
''' A progress window with no close button, because CP_NOCLOSE_BUTTON is OR-ed into the window class
''' style. ButHide only minimizes it, so its owner must close it.
''' </summary>
Public Class AsyncProgress

    Private Const CP_NOCLOSE_BUTTON As Integer = &H200

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim myCp As CreateParams = MyBase.CreateParams
            myCp.ClassStyle = myCp.ClassStyle Or CP_NOCLOSE_BUTTON
            Return myCp
        End Get
    End Property

    Private Sub ButHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButHide.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
End Class
