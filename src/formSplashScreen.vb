Public Class formSplashScreen
    Private Delegate Sub CloseForm()
    Private Delegate Sub StDelegate(ByVal Info As Label, ByVal Text As String)

    Private Sub SetText(ByVal Info As Label, ByVal Text As String)
        ' Calls from other threads are passed to the label's own thread, and the method runs again
        ' there.
        If Info.InvokeRequired Then
            Dim myDeleg As New StDelegate(AddressOf SetText)
            Info.Invoke(myDeleg, New Object() {Info, Text})
        Else
            ' Text over two characters shows dark red, shorter text green: "OK" is green, "Error"
            ' is red. Nothing text throws here.
            If Text.Length > 2 Then
                Info.ForeColor = Color.DarkRed
            Else
                Info.ForeColor = Color.LimeGreen
            End If
            Info.Text = Text
        End If
    End Sub

    ''' <summary>
    ''' Safe to call from any thread; the close always runs on the form's thread.
    ''' </summary>
    Public Sub MyCloseForm()
        If Me.InvokeRequired Then
            Dim closeDelegate As New CloseForm(AddressOf MyCloseForm)
            Me.Invoke(closeDelegate)
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Any failure while setting the status is swallowed, so a worker thread never gets an
    ''' exception from this call.
    ''' </summary>
    Public Sub PrintStatusInfo(ByVal Status As String)
        Try
            SetText(Me.LabelStatus, Status)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the "{0}.{1:00}" pattern, so version 2.5 shows as "Версия 2.05".
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set up the dialog text at runtime according to the application's assembly information.  
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        Copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub CreateLogo()

        ' Устанавливать свойства формы в конструкторе не будем.
        ' Удобнее, когда это делается в коде при запуске программы
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False                            ' Форма не появляется на панели задач
        Me.TopMost = True                                   ' Поверх других окон всегда
        Me.StartPosition = FormStartPosition.CenterScreen   ' В центре экрана

        ' Делаем фон формы прозрачным
        Me.TransparencyKey = Me.BackColor

        ' путь к файлу логотипа 
        Dim MyLogo As String = My.Application.Info.DirectoryPath & "\images\LogoCatalog.png"
        ' Without the file the form keeps its designer size and background.
        If System.IO.File.Exists(MyLogo) Then
            Dim MyBMP As New Bitmap(MyLogo)
            ' The colour of the top-left pixel becomes transparent throughout the logo.
            Dim MyColor As Color = MyBMP.GetPixel(0, 0)
            MyBMP.MakeTransparent(MyColor)
            Me.BackgroundImage = MyBMP  '  Загружаем логотип

            ' Корректируем размер формы по размеру изображения логотипа
            Me.Width = MyBMP.Width
            Me.Height = MyBMP.Height
            Me.Version.BackColor = Color.Transparent
            Me.Copyright.BackColor = Color.Transparent
            Me.LabelStatus.BackColor = Color.Transparent
        End If

    End Sub

    ''' <summary>
    ''' Grab point inside the form, -1 until the left button goes down.
    ''' </summary>
    Dim xx As Long = -1
    Dim yy As Long = -1

    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows.
        InitializeComponent()

        ' Добавляет все инициализирующие действия после вызова InitializeComponent() .
        CreateLogo()
    End Sub

    ''' <summary>
    ''' Releasing any button closes the form, including at the end of a drag.
    ''' </summary>
    Private Sub SplashScreen1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Me.Close()
    End Sub

    Private Sub SplashScreen1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Shifts the form by the cursor's offset from the grab point: grabbed at (10,10), now
            ' at (15,12) moves it 5 right and 2 down.
            Me.Location = New Point(Me.Location.X + (e.X - xx), Me.Location.Y + (e.Y - yy))
        End If
    End Sub

    Private Sub SplashScreen1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            xx = e.X
            yy = e.Y
        End If
    End Sub

End Class
