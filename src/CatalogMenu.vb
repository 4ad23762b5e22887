' Builds a side menu of buttons from the Menu table, one button for each row that passes the role
' check, and switches between the program list and the help text when a button is clicked. Load
' runs when the control loads and again whenever another settings entry is chosen, so it rebuilds
' the panel from scratch each time. Every button is wired to one click handler that reads the
' MenuRow kept in the button's Tag. The field oBorder remembers the last highlighted button, so
' only that one keeps a border. Document and menu image paths are built from the executable's
' folder.
Imports System.IO
Imports galdelix.Win

Public Class CatalogMenu
#Region "Свойство для строки с путем к файлу"
    ''' <summary>
    ''' Default property, so an instance can be indexed directly; strPath("start.rtf") gives the
    ''' executable's folder followed by \Documents\start.rtf, with no check that the file exists.
    ''' </summary>
    Default ReadOnly Property strPath(ByVal fileName As String) As String
        Get
            Return Path.GetDirectoryName(Application.ExecutablePath) & "\Documents\" & fileName
        End Get
    End Property
#End Region
#Region "Возвращает имя файла изображения для меню"
    ''' <summary>
    ''' Same scheme for menu pictures: a group named Games maps to the executable's folder plus
    ''' \Images\Menu\Games.gif.
    ''' </summary>
    ReadOnly Property strImage(ByVal fileName As String) As String
        Get
            Return Path.GetDirectoryName(Application.ExecutablePath) & "\Images\Menu\" & fileName
        End Get
    End Property
#End Region
#Region "Загрузка каталога"
    Public Sub New()
        InitializeComponent()
        formSplashScreen.PrintStatusInfo("Загрузка файлов настроек ...")
        FillCombobox.FillComboboxFilesSetting(ComboBox_Setting)
        ' The selector appears only when there is more than one settings file to choose between;
        ' with zero or one entry it stays hidden.
        ComboBox_Setting.Visible = ComboBox_Setting.Items.Count > 1
    End Sub
    Private Sub CatalogControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Declared before the Try so that Finally can dispose it even when the sub exits early or
        ' fails before it is created.
        Dim TableAdapter As MyProgramsTableAdapters.MenuTableAdapter = Nothing
        Try
            ' If the first settings file is missing, the sub leaves through Finally, which
            ' restores the cursor, and the panel keeps whatever it already held.
            formSplashScreen.PrintStatusInfo("Загрузка меню ...")
            MainForm.Cursor = Cursors.WaitCursor
            ' Отбразим информацию
            LogoCopyright.Text = "EXAMPLE SOFT Co." & vbNewLine & "Copyright © 2002-" & Year(Now())

            'Проверка наличия файла настроек
            If Not File.Exists(FillCombobox.GetFirstFileSetting) Then Exit Sub
            'Заполнение меню
            TableAdapter = New MyProgramsTableAdapters.MenuTableAdapter
            Dim myMenu As MyPrograms.MenuDataTable = New MyPrograms.MenuDataTable
            TableAdapter.Fill(myMenu)
            ' Clearing first keeps a reload from the settings list from duplicating buttons; the old
            ' controls are disposed, and so are the images the buttons loaded from files.
            For Each oOld As Control In FlowLayoutPanel1.Controls.Cast(Of Control).ToArray
                If TypeOf oOld Is Button AndAlso CType(oOld, Button).Image IsNot Nothing Then CType(oOld, Button).Image.Dispose()
                oOld.Dispose()
            Next
            FlowLayoutPanel1.Controls.Clear()
            For Each row As MyPrograms.MenuRow In myMenu.Rows
                ' Rows that fail Roles.VerifyRole get no button at all.
                If Roles.VerifyRole(row.RoleGroups, row.RoleComputers) Then
                    Dim oButton As New Button
                    With oButton
                        ' The whole row goes into Tag; the click handler casts it back to read
                        ' GroupID and GroupName.
                        .Tag = row
                        .AutoSize = False
                        .AutoSizeMode = AutoSizeMode.GrowAndShrink
                        .BackColor = Color.Transparent
                        .BackgroundImage = My.Resources.background2
                        .Cursor = Cursors.Hand
                        .Dock = DockStyle.Top
                        .FlatAppearance.BorderSize = 0
                        .FlatStyle = System.Windows.Forms.FlatStyle.Flat
                        FlowLayoutPanel1.SetFlowBreak(oButton, True)
                        .ForeColor = Color.White
                        .Location = New System.Drawing.Point(0, 45)
                        .Margin = New Padding(0)
                        .Name = "Button_" & row.GroupID
                        .Size = New System.Drawing.Size(250, 34)
                        .TabStop = False
                        .TextAlign = System.Drawing.ContentAlignment.MiddleRight
                        .UseVisualStyleBackColor = False

                        'Добавим изображение из папки Images\Menu
                        Dim strImg As String = Me.strImage(row.GroupName & ".gif")
                        ' A button with an existing image shows only the picture and keeps empty
                        ' text, so the text comparisons below can match only buttons that have no
                        ' image.
                        If File.Exists(strImg) Then
                            .Image = Image.FromFile(strImg)
                        Else
                            .Image = Nothing
                            .Text = row.GroupName
                        End If

                        ' Click alone: a mouse click also raises MouseClick, which would run the
                        ' handler a second time.
                        AddHandler .Click, AddressOf Button_Favorit_Click
                        If .Text.ToLower = "выход" Then
                            .ForeColor = Color.Yellow
                        End If

                        ' For the favorites group the first listed program, if there is one, is
                        ' selected and captioned during load, so the list shows something before
                        ' any click; an empty list gets a caption for the group id instead.
                        If .Text.ToLower = "избранное" Then
                            If ProgramList1.ListViewMenu.Items.Count > 0 Then
                                Dim oProgramRow As MyPrograms.ProgramFilesRow = CType(ProgramList1.ListViewMenu.Items(0).Tag, MyPrograms.ProgramFilesRow)
                                ProgramList1.ListViewMenu.Items(0).Selected = True
                                ProgramList1.SetProgramCaption(oProgramRow)
                                ProgramList1.GroupName1 = row.GroupName
                            Else
                                ProgramList1.SetCaption("Group", row.GroupID)
                            End If
                        End If

                        FlowLayoutPanel1.Controls.Add(oButton)
                    End With
                End If
            Next
            ' The notes control goes after all the buttons and gets a flow break of its own.
            Dim oCatalogNotes As New CatalogNotes
            FlowLayoutPanel1.Controls.Add(oCatalogNotes)
            FlowLayoutPanel1.SetFlowBreak(oCatalogNotes, True)
        Catch ex As Exception
            ' Errors are shown and logged, not rethrown, and any buttons added before the failure
            ' stay in the panel.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "CatalogMenu.Администратор")
            MyLog.AddLog(ex, "Ошибка")
        Finally
            If TableAdapter IsNot Nothing Then TableAdapter.Dispose()
            MainForm.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "Реакция на нажатие кнопки на элементе меню"
    Private Sub Button_Favorit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Favorit.Click
        ' Group names are compared lower-cased, so differences in case in the data still select
        ' the exit, help and favorites branches.
        Dim oMenu As MyPrograms.MenuRow = sender.tag
        Dim group As Long = oMenu.GroupID
        Dim flagFavorite As Boolean = False
        If oMenu.GroupName.ToLower = "выход" Then
            ' Cancelling returns before the highlight changes, so the exit button does not keep a
            ' border.
            If MsgBox("Выйти из каталога?", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, "Выход") = MsgBoxResult.Ok Then
                Application.Exit()
            Else
                Exit Sub
            End If
        ElseIf oMenu.GroupName.ToLower = "справка" Then
            ' Shown before the file is loaded: Mono's RichTextBox drops the formatting of RTF
            ' loaded while it is hidden.
            ProgramList1.Visible = False
            Start_Text.Visible = True
            'RTF файл с текстом
            Dim FileSprav As String = strPath("start.rtf")
            If File.Exists(FileSprav) Then
                Start_Text.LoadFile(FileSprav, RichTextBoxStreamType.RichText)
            End If
        ElseIf oMenu.GroupName.ToLower = "избранное" Then
            flagFavorite = True
        End If

        ' Every group except help refills the list. Clicking favorites, for example, sets
        ' flagFavorite so that CreateListProgram receives True along with that group's id.
        If oMenu.GroupName.ToLower <> "справка" Then
            ProgramList1.SetCaption("Group", group)
            If Not ProgramList1.Visible Then
                ProgramList1.Visible = True
                Start_Text.Visible = False
            End If

            ProgramList1.GroupName1 = oMenu.GroupName
            With ProgramList1
                Programs.CreateListProgram(.ListViewMenu, ProgramList1.ImageList1, group, flagFavorite)
            End With
        End If
        ' The previous button's border is cleared before the sender is marked, so at most one
        ' button keeps a border.
        If Not oBorder Is Nothing Then
            oBorder.FlatAppearance.BorderSize = 0
        End If
        sender.FlatAppearance.BorderSize = 1
        oBorder = sender
    End Sub

    Private Sub Button_Favorit_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Favorit.MouseLeave
        ' The border is removed even from the clicked button; oBorder still refers to it.
        sender.FlatAppearance.BorderSize = 0
    End Sub

    Private Sub Button_Favorit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Favorit.MouseEnter
        If Not oBorder Is Nothing Then
            oBorder.FlatAppearance.BorderSize = 0
        End If
        sender.FlatAppearance.BorderSize = 1
        oBorder = sender
    End Sub
    ''' <summary>
    ''' Holds the last button given a border by a click or a hover; it is untyped, so its members
    ''' are reached late-bound.
    ''' </summary>
    Dim oBorder
#End Region
#Region "Кликнули по логотипу"
    Private Sub LogoCatalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoCatalog.Click
        ' Opens the web address through explorer.exe.
        System.Diagnostics.Process.Start("explorer.exe", "http://www.zalrovel.example")
    End Sub
#End Region
    Private Sub ComboBox_Setting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Setting.SelectedIndexChanged
        ' The Static value survives between calls, so the first change event is ignored. Each
        ' later change stores the chosen database name and rebuilds the menu by calling the Load
        ' handler directly.
        Static FlagStart As Integer = 0
        If FlagStart = 1 Then
            My.Settings.DatabaseName = ComboBox_Setting.SelectedValue.ToString
            CatalogControl_Load(sender, e)
        End If
        FlagStart = 1
    End Sub
End Class
