Public Class SettingForm

    Private Sub LogForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The log control is added only while the box is empty, so a repeated Load does not add it
        ' twice.
        If groupBox.Controls.Count = 0 Then
            groupBox.Controls.Clear()

            groupBox.Dock = DockStyle.Fill
            groupBox.Controls.Add(LogStat1)
            LogStat1.Dock = DockStyle.Fill
            Me.WindowState = FormWindowState.Maximized

            btnCenter_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Centres the form on the primary screen; halves round to even, so a 561-pixel gap gives 280.
    ''' </summary>
    Private Sub btnCenter_Click(sender As Object, e As EventArgs)

        'Получаем ширину и высоту экрана
        Dim screenWidth As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width     'Ширина
        Dim screenHeight As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height   'Высота

        '// 'Вычисляем, насколько форма уже, чем экран, для горизонтального расположения
        Dim diffWidth As Integer = screenWidth - Me.Width
        '// 'Вычисляем, насколько форма ниже экрана, для вертикального расположения
        Dim diffHeight As Integer = screenHeight - Me.Height

        'Центрируем форму
        Me.Location = New Point(diffWidth / 2, diffHeight / 2)
    End Sub

End Class
