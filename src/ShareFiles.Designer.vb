<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShareFiles
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form. 
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "", ""}, -1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShareFiles))
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "", ""}, -1)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Result = New System.Windows.Forms.ListView()
        Me.File = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Date1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Server = New System.Windows.Forms.ComboBox()
        Me.Domen = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButFiles = New System.Windows.Forms.Button()
        Me.ButDelete = New System.Windows.Forms.Button()
        Me.ButSessions = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ОткрытьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПапкаАрхивацииToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButBackup = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FolderMDB = New System.Windows.Forms.TextBox()
        Me.ButFolder = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FileMDW = New System.Windows.Forms.ComboBox()
        Me.User = New System.Windows.Forms.Button()
        Me.Result1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UserName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UserNameLabel = New System.Windows.Forms.Label()
        Me.PasswordMDW = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblDateNow = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDateUpdated = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblFileSize = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FileMDB = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.ButCompact = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(648, 436)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Введите данные"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Result)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 62)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(640, 370)
        Me.Panel2.TabIndex = 7
        '
        'Result
        '
        Me.Result.CheckBoxes = True
        Me.Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.File, Me.Date1})
        Me.Result.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Result.GridLines = True
        Me.Result.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        Me.Result.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.Result.Location = New System.Drawing.Point(0, 0)
        Me.Result.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(640, 370)
        Me.Result.TabIndex = 5
        Me.Result.UseCompatibleStateImageBehavior = False
        Me.Result.View = System.Windows.Forms.View.Details
        '
        'File
        '
        Me.File.Text = "Файл"
        Me.File.Width = 216
        '
        'Date1
        '
        Me.Date1.Text = "Дата"
        Me.Date1.Width = 118
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Server)
        Me.Panel1.Controls.Add(Me.Domen)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(4, 19)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 43)
        Me.Panel1.TabIndex = 6
        '
        'Server
        '
        Me.Server.FormattingEnabled = True
        Me.Server.Location = New System.Drawing.Point(417, 9)
        Me.Server.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Server.Name = "Server"
        Me.Server.Size = New System.Drawing.Size(209, 24)
        Me.Server.TabIndex = 8
        '
        'Domen
        '
        Me.Domen.FormattingEnabled = True
        Me.Domen.Location = New System.Drawing.Point(72, 9)
        Me.Domen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Domen.Name = "Domen"
        Me.Domen.Size = New System.Drawing.Size(203, 24)
        Me.Domen.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(347, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Сервер:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Домен:"
        '
        'ButFiles
        '
        Me.ButFiles.Location = New System.Drawing.Point(13, 65)
        Me.ButFiles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButFiles.Name = "ButFiles"
        Me.ButFiles.Size = New System.Drawing.Size(156, 36)
        Me.ButFiles.TabIndex = 7
        Me.ButFiles.Text = "Открытые файлы"
        Me.ButFiles.UseVisualStyleBackColor = True
        '
        'ButDelete
        '
        Me.ButDelete.BackgroundImage = CType(resources.GetObject("ButDelete.BackgroundImage"), System.Drawing.Image)
        Me.ButDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButDelete.Location = New System.Drawing.Point(13, 154)
        Me.ButDelete.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButDelete.Name = "ButDelete"
        Me.ButDelete.Size = New System.Drawing.Size(156, 36)
        Me.ButDelete.TabIndex = 4
        Me.ButDelete.UseVisualStyleBackColor = True
        '
        'ButSessions
        '
        Me.ButSessions.Location = New System.Drawing.Point(13, 22)
        Me.ButSessions.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButSessions.Name = "ButSessions"
        Me.ButSessions.Size = New System.Drawing.Size(156, 36)
        Me.ButSessions.TabIndex = 4
        Me.ButSessions.Text = "Открытые сессии"
        Me.ButSessions.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ОткрытьToolStripMenuItem, Me.ПапкаАрхивацииToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(230, 52)
        '
        'ОткрытьToolStripMenuItem
        '
        Me.ОткрытьToolStripMenuItem.Name = "ОткрытьToolStripMenuItem"
        Me.ОткрытьToolStripMenuItem.Size = New System.Drawing.Size(229, 24)
        Me.ОткрытьToolStripMenuItem.Text = "Просмотр архивации"
        '
        'ПапкаАрхивацииToolStripMenuItem
        '
        Me.ПапкаАрхивацииToolStripMenuItem.Name = "ПапкаАрхивацииToolStripMenuItem"
        Me.ПапкаАрхивацииToolStripMenuItem.Size = New System.Drawing.Size(229, 24)
        Me.ПапкаАрхивацииToolStripMenuItem.Text = "Папка архивации"
        Me.ПапкаАрхивацииToolStripMenuItem.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(7, 6)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(841, 473)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(833, 444)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Сессия"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.GroupBox1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(4, 4)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(648, 436)
        Me.Panel6.TabIndex = 4
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(652, 4)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(177, 436)
        Me.Panel5.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButBackup)
        Me.GroupBox2.Controls.Add(Me.ButFiles)
        Me.GroupBox2.Controls.Add(Me.ButSessions)
        Me.GroupBox2.Controls.Add(Me.ButDelete)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(177, 436)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Команды"
        '
        'ButBackup
        '
        Me.ButBackup.Location = New System.Drawing.Point(13, 111)
        Me.ButBackup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButBackup.Name = "ButBackup"
        Me.ButBackup.Size = New System.Drawing.Size(156, 36)
        Me.ButBackup.TabIndex = 7
        Me.ButBackup.Text = "Архивирование"
        Me.ButBackup.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(833, 444)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Microsoft Access"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(4, 109)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(825, 331)
        Me.Panel4.TabIndex = 6
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.FolderMDB)
        Me.GroupBox4.Controls.Add(Me.ButFolder)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.FileMDW)
        Me.GroupBox4.Controls.Add(Me.User)
        Me.GroupBox4.Controls.Add(Me.Result1)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.UserName)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.UserNameLabel)
        Me.GroupBox4.Controls.Add(Me.PasswordMDW)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(825, 331)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Настройка открытия"
        '
        'FolderMDB
        '
        Me.FolderMDB.Location = New System.Drawing.Point(109, 23)
        Me.FolderMDB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FolderMDB.Name = "FolderMDB"
        Me.FolderMDB.Size = New System.Drawing.Size(609, 22)
        Me.FolderMDB.TabIndex = 6
        '
        'ButFolder
        '
        Me.ButFolder.Location = New System.Drawing.Point(728, 17)
        Me.ButFolder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButFolder.Name = "ButFolder"
        Me.ButFolder.Size = New System.Drawing.Size(87, 36)
        Me.ButFolder.TabIndex = 4
        Me.ButFolder.Text = "Найти"
        Me.ButFolder.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(405, 302)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 17)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Пароль:"
        '
        'FileMDW
        '
        Me.FileMDW.FormattingEnabled = True
        Me.FileMDW.Location = New System.Drawing.Point(109, 267)
        Me.FileMDW.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FileMDW.Name = "FileMDW"
        Me.FileMDW.Size = New System.Drawing.Size(609, 24)
        Me.FileMDW.TabIndex = 11
        '
        'User
        '
        Me.User.Location = New System.Drawing.Point(315, 297)
        Me.User.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.User.Name = "User"
        Me.User.Size = New System.Drawing.Size(41, 26)
        Me.User.TabIndex = 4
        Me.User.Text = "..."
        Me.User.UseVisualStyleBackColor = True
        '
        'Result1
        '
        Me.Result1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.Result1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Result1.GridLines = True
        Me.Result1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.Result1.HideSelection = False
        Me.Result1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2})
        Me.Result1.Location = New System.Drawing.Point(109, 55)
        Me.Result1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Result1.Name = "Result1"
        Me.Result1.ShowGroups = False
        Me.Result1.Size = New System.Drawing.Size(609, 203)
        Me.Result1.TabIndex = 5
        Me.Result1.UseCompatibleStateImageBehavior = False
        Me.Result1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Папка"
        Me.ColumnHeader1.Width = 409
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 27)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Папка базы:"
        '
        'UserName
        '
        Me.UserName.Location = New System.Drawing.Point(109, 298)
        Me.UserName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UserName.Name = "UserName"
        Me.UserName.Size = New System.Drawing.Size(196, 22)
        Me.UserName.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 271)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Файл mdw:"
        '
        'UserNameLabel
        '
        Me.UserNameLabel.AutoSize = True
        Me.UserNameLabel.Location = New System.Drawing.Point(0, 302)
        Me.UserNameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.UserNameLabel.Name = "UserNameLabel"
        Me.UserNameLabel.Size = New System.Drawing.Size(105, 17)
        Me.UserNameLabel.TabIndex = 9
        Me.UserNameLabel.Text = "Пользователь:"
        '
        'PasswordMDW
        '
        Me.PasswordMDW.Location = New System.Drawing.Point(477, 298)
        Me.PasswordMDW.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PasswordMDW.Name = "PasswordMDW"
        Me.PasswordMDW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordMDW.Size = New System.Drawing.Size(241, 22)
        Me.PasswordMDW.TabIndex = 10
        Me.PasswordMDW.UseSystemPasswordChar = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(4, 4)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(825, 105)
        Me.Panel3.TabIndex = 7
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblDateNow)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.lblDateUpdated)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.lblFileSize)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.FileMDB)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.ButOK)
        Me.GroupBox3.Controls.Add(Me.ButCompact)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(825, 105)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Открытие базы"
        '
        'lblDateNow
        '
        Me.lblDateNow.AutoSize = True
        Me.lblDateNow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDateNow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDateNow.Location = New System.Drawing.Point(105, 78)
        Me.lblDateNow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateNow.Name = "lblDateNow"
        Me.lblDateNow.Size = New System.Drawing.Size(160, 19)
        Me.lblDateNow.TabIndex = 13
        Me.lblDateNow.Text = "12.12.2012 12:12:12"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(39, 80)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Сегодня:"
        '
        'lblDateUpdated
        '
        Me.lblDateUpdated.AutoSize = True
        Me.lblDateUpdated.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDateUpdated.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblDateUpdated.Location = New System.Drawing.Point(105, 55)
        Me.lblDateUpdated.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateUpdated.Name = "lblDateUpdated"
        Me.lblDateUpdated.Size = New System.Drawing.Size(162, 19)
        Me.lblDateUpdated.TabIndex = 13
        Me.lblDateUpdated.Text = "12.12.2012 12:12:12"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 58)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 17)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Обновлен:"
        '
        'lblFileSize
        '
        Me.lblFileSize.AutoSize = True
        Me.lblFileSize.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFileSize.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblFileSize.Location = New System.Drawing.Point(479, 62)
        Me.lblFileSize.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFileSize.Name = "lblFileSize"
        Me.lblFileSize.Size = New System.Drawing.Size(116, 32)
        Me.lblFileSize.TabIndex = 13
        Me.lblFileSize.Text = "62.3 МБ"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(405, 71)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 17)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Размер:"
        '
        'FileMDB
        '
        Me.FileMDB.FormattingEnabled = True
        Me.FileMDB.Location = New System.Drawing.Point(109, 23)
        Me.FileMDB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FileMDB.Name = "FileMDB"
        Me.FileMDB.Size = New System.Drawing.Size(704, 24)
        Me.FileMDB.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(56, 27)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Файл:"
        '
        'ButOK
        '
        Me.ButOK.Location = New System.Drawing.Point(631, 62)
        Me.ButOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(89, 36)
        Me.ButOK.TabIndex = 4
        Me.ButOK.Text = "Открыть"
        Me.ButOK.UseVisualStyleBackColor = True
        '
        'ButCompact
        '
        Me.ButCompact.Location = New System.Drawing.Point(727, 62)
        Me.ButCompact.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButCompact.Name = "ButCompact"
        Me.ButCompact.Size = New System.Drawing.Size(88, 36)
        Me.ButCompact.TabIndex = 4
        Me.ButCompact.Text = "Сжать"
        Me.ButCompact.UseVisualStyleBackColor = True
        '
        'ShareFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(855, 485)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ShareFiles"
        Me.Padding = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Общие файлы"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButSessions As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ОткрытьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПапкаАрхивацииToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Result As System.Windows.Forms.ListView
    Private WithEvents File As System.Windows.Forms.ColumnHeader
    Private WithEvents Date1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButFiles As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Private WithEvents Result1 As System.Windows.Forms.ListView
    Private WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PasswordMDW As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FolderMDB As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButOK As System.Windows.Forms.Button
    Friend WithEvents ButFolder As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FileMDW As System.Windows.Forms.ComboBox
    Friend WithEvents FileMDB As System.Windows.Forms.ComboBox
    Friend WithEvents UserName As System.Windows.Forms.TextBox
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents User As System.Windows.Forms.Button
    Friend WithEvents ButCompact As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButDelete As System.Windows.Forms.Button
    Friend WithEvents lblDateUpdated As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblFileSize As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblDateNow As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButBackup As System.Windows.Forms.Button
    Friend WithEvents Server As System.Windows.Forms.ComboBox
    Friend WithEvents Domen As System.Windows.Forms.ComboBox
End Class
