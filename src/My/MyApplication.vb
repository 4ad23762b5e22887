' Runs the application's lifecycle events: it logs unhandled exceptions and shutdown, shows
' network status on the main form, and at startup chooses between a setup form and the normal
' launch. If the running executable's name matches the installer pattern, the splash screen is
' hidden and formSetup becomes the main form. Otherwise startup sets the database name, starts the
' log and creates a desktop shortcut to the executable that GetLastFile picks in the program
' folder. If that file differs from the running one, this launch is cancelled and that file is
' started with the same arguments.
Namespace My
    Partial Class MyApplication
        Private StartProgram As String = ""
        Public Property _StartProgram As String
            Get
                Return StartProgram
            End Get
            Set(ByVal value As String)
                StartProgram = value
            End Set
        End Property
        ''' <summary>
        ''' Raised by the framework whenever network availability changes, so the status label keeps
        ''' matching the current connection state.
        ''' </summary>
        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
            SetConnectionStatus(e.IsNetworkAvailable)
        End Sub

        Public Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MyLog.AddLog(e.Exception, "Ошибка")
            ' Setting ExitApplication to False keeps the application running after the exception
            ' is logged, instead of letting it terminate.
            e.ExitApplication = False
        End Sub
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            MyLog.AddLog(TraceEventType.Information, "Закрытие программы", "MyApplication_Shutdown")
        End Sub
        Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            ' The value is in milliseconds, so 1 lets the splash screen close as soon as the main
            ' form is ready.
            Me.MinimumSplashScreenDisplayTime = 1
            Return MyBase.OnInitialize(commandLineArgs)
        End Function
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Try
                Dim vFileSetup As String = System.IO.Path.GetFileName(galdelix.Win.Setup.File_Exe)
                ' The name is lowercased before the Like match, so "Установить_1.exe" matches
                ' "установить*.exe" and opens the setup form instead of the program.
                If vFileSetup.ToLower Like "установить*.exe" Then
                    Me.HideSplashScreen()
                    MainForm = New formSetup
                Else
                    formSplashScreen.PrintStatusInfo("Старт загрузки ...")

                    My.Settings.DatabaseName = FillCombobox.GetFirstFileSetting
                    MyLog.StartLog() ' Запускаем лог

                    Dim file_Upd As String = ""
                    Dim fo As String
                    fo = System.IO.Path.GetDirectoryName(galdelix.Win.Setup.File_Exe)
                    ' Builds a full path in the running executable's folder, so the comparison
                    ' below is between two full paths.
                    file_Upd = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(galdelix.Win.Setup.File_Exe), galdelix.Win.Setup.GetLastFile(fo, "ByName", "*.exe"))

                    formSplashScreen.PrintStatusInfo("Создание иконки на рабочем столе ...")
                    galdelix.Win.Setup.CreateShortCutOnDesktop(file_Upd, False, "", "")

                    ' Проверяем на наличие новой версии, если есть, то запускаем ее
                    formSplashScreen.PrintStatusInfo("Проверка новой версии ...")
                    ' When GetLastFile returns the running executable itself, no restart happens
                    ' and the new-version menu item stays hidden.
                    If galdelix.Win.Setup.File_Exe <> file_Upd Then
                        ' Cancelling startup stops this instance from showing its main form, and
                        ' the newer executable starts with the same arguments, those with spaces
                        ' quoted.
                        e.Cancel = True
                        Dim args = galdelix.Win.Setup.QuotedCommandLine()
                        System.Windows.Forms.Application.Exit()
                        Process.Start(file_Upd, args)
                        MyLog.AddLog(TraceEventType.Information, "Перезагрузка интерфейса. MyApplication_Startup()", "Загружен файл:" & file_Upd)
                        My.Forms.MainForm.MenuNewVersion.Visible = True
                    Else
                        My.Forms.MainForm.MenuNewVersion.Visible = False
                    End If

                    formSplashScreen.PrintStatusInfo("Проверка обновления ...")
                    ' The config value comes back as an Object and is converted with CInt into the
                    ' application code used for the update check.
                    Dim vAppId As Integer = CInt(galdelix.Win.Config.GetValue("App.Update.ProgramID", GetType(Integer), False)) ' Получаем код приложения
                    galdelix.Win.Setup.IsUpdateApplication(vAppId)
                    formSplashScreen.PrintStatusInfo("Отображаем иконку сети ...")
                    SetConnectionStatus(My.Computer.Network.IsAvailable)
                End If
            Catch ex As Exception
                ' Any startup failure is shown in a message box, and e.Cancel keeps its current
                ' value.
                MsgBox(ex.ToString)
            End Try
        End Sub
        ''' <summary>
        ''' Shared by the network-change handler and startup. Reading My.Forms.MainForm uses the
        ''' main form's default instance, creating it if needed.
        ''' </summary>
        Public Sub SetConnectionStatus(ByVal connected As Boolean)
            With My.Forms.MainForm.ConnectedStatusLabel
                If connected Then
                    .Image = My.Resources.connected.ToBitmap
                    .Text = My.Resources.ConnectedText
                Else
                    .Image = My.Resources.disconnected.ToBitmap
                    .Text = My.Resources.DisconnectedText
                End If
            End With

        End Sub

    End Class
End Namespace
