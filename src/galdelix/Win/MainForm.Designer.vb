Namespace galdelix.Win
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.fileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.exitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SynhroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.РазработчикToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WwwselsatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNewVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОбновитьВерсиюToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JavaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VbNetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПользователиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CashFlowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashFlowCBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BdkoCbox = New System.Windows.Forms.ToolStripComboBox()
        Me.НсатройкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ConnectedStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.progressBarStrip = New System.Windows.Forms.ToolStripProgressBar()
        Me.dateLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.users_events = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateIcoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.АрхивацияToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КопированиеАрхивовToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.НачатьАрхивациюToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПапкаАрхивацииToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuGetOpenFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuMainFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFolderZIP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОбновлениеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Update_Exists = New System.Windows.Forms.ToolStripMenuItem()
        Me.Update_Install = New System.Windows.Forms.ToolStripMenuItem()
        Me.Update_Reload = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CatalogMenu2 = New Global.CatalogMenu()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fileToolStripMenuItem
        '
        Me.fileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.exitToolStripMenuItem})
        Me.fileToolStripMenuItem.Name = "fileToolStripMenuItem"
        Me.fileToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.fileToolStripMenuItem.Text = "&Файл"
        '
        'exitToolStripMenuItem
        '
        Me.exitToolStripMenuItem.Name = "exitToolStripMenuItem"
        Me.exitToolStripMenuItem.Size = New System.Drawing.Size(122, 24)
        Me.exitToolStripMenuItem.Text = "В&ыход"
        '
        'SynhroToolStripMenuItem
        '
        Me.SynhroToolStripMenuItem.Name = "SynhroToolStripMenuItem"
        Me.SynhroToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(32, 19)
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'РазработчикToolStripMenuItem
        '
        Me.РазработчикToolStripMenuItem.Name = "РазработчикToolStripMenuItem"
        Me.РазработчикToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'WwwselsatoToolStripMenuItem
        '
        Me.WwwselsatoToolStripMenuItem.Name = "WwwselsatoToolStripMenuItem"
        Me.WwwselsatoToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuExit})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'MenuExit
        '
        Me.MenuExit.Name = "MenuExit"
        Me.MenuExit.Size = New System.Drawing.Size(122, 24)
        Me.MenuExit.Text = "Выход"
        '
        'MenuAbout
        '
        Me.MenuAbout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSite})
        Me.MenuAbout.Name = "MenuAbout"
        Me.MenuAbout.Size = New System.Drawing.Size(84, 20)
        Me.MenuAbout.Text = "Разработчик"
        '
        'MenuSite
        '
        Me.MenuSite.Name = "MenuSite"
        Me.MenuSite.Size = New System.Drawing.Size(194, 24)
        Me.MenuSite.Text = "Петров Сергей"
        '
        'MenuNewVersion
        '
        Me.MenuNewVersion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ОбновитьВерсиюToolStripMenuItem, Me.JavaToolStripMenuItem, Me.VbNetToolStripMenuItem})
        Me.MenuNewVersion.ForeColor = System.Drawing.Color.Maroon
        Me.MenuNewVersion.Name = "MenuNewVersion"
        Me.MenuNewVersion.Size = New System.Drawing.Size(88, 20)
        Me.MenuNewVersion.Text = "Новая версия"
        Me.MenuNewVersion.Visible = False
        '
        'ОбновитьВерсиюToolStripMenuItem
        '
        Me.ОбновитьВерсиюToolStripMenuItem.Name = "ОбновитьВерсиюToolStripMenuItem"
        Me.ОбновитьВерсиюToolStripMenuItem.Size = New System.Drawing.Size(250, 24)
        Me.ОбновитьВерсиюToolStripMenuItem.Text = "Обновить версию"
        '
        'JavaToolStripMenuItem
        '
        Me.JavaToolStripMenuItem.Name = "JavaToolStripMenuItem"
        Me.JavaToolStripMenuItem.Size = New System.Drawing.Size(250, 24)
        Me.JavaToolStripMenuItem.Text = "Запуск скрипта (Java)"
        Me.JavaToolStripMenuItem.Visible = False
        '
        'VbNetToolStripMenuItem
        '
        Me.VbNetToolStripMenuItem.Name = "VbNetToolStripMenuItem"
        Me.VbNetToolStripMenuItem.Size = New System.Drawing.Size(250, 24)
        Me.VbNetToolStripMenuItem.Text = "Меняем браузер (vb.net)"
        Me.VbNetToolStripMenuItem.Visible = False
        '
        'ПользователиToolStripMenuItem
        '
        Me.ПользователиToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.CashFlowToolStripMenuItem, Me.ToolStripMenuItem2, Me.НсатройкаToolStripMenuItem})
        Me.ПользователиToolStripMenuItem.Name = "ПользователиToolStripMenuItem"
        Me.ПользователиToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.ПользователиToolStripMenuItem.Text = "Настройки"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(240, 6)
        '
        'CashFlowToolStripMenuItem
        '
        Me.CashFlowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CashFlowCBox})
        Me.CashFlowToolStripMenuItem.Name = "CashFlowToolStripMenuItem"
        Me.CashFlowToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.CashFlowToolStripMenuItem.Text = "Пользователи CashFlow"
        '
        'CashFlowCBox
        '
        Me.CashFlowCBox.AutoCompleteCustomSource.AddRange(New String() {"test"})
        Me.CashFlowCBox.DropDownWidth = 150
        Me.CashFlowCBox.MaxDropDownItems = 35
        Me.CashFlowCBox.Name = "CashFlowCBox"
        Me.CashFlowCBox.Size = New System.Drawing.Size(150, 28)
        Me.CashFlowCBox.Text = "[Выберите пользователя]"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BdkoCbox})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(243, 24)
        Me.ToolStripMenuItem2.Text = "Пользователи БДКО"
        '
        'BdkoCbox
        '
        Me.BdkoCbox.AutoCompleteCustomSource.AddRange(New String() {"test"})
        Me.BdkoCbox.DropDownWidth = 150
        Me.BdkoCbox.MaxDropDownItems = 35
        Me.BdkoCbox.Name = "BdkoCbox"
        Me.BdkoCbox.Size = New System.Drawing.Size(150, 28)
        Me.BdkoCbox.Text = "[Выберите пользователя]"
        '
        'НсатройкаToolStripMenuItem
        '
        Me.НсатройкаToolStripMenuItem.Name = "НсатройкаToolStripMenuItem"
        Me.НсатройкаToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.НсатройкаToolStripMenuItem.Text = "События системы"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectedStatusLabel, Me.progressBarStrip, Me.dateLabel, Me.status})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 509)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(19, 0, 1, 0)
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(1036, 25)
        Me.StatusStrip1.TabIndex = 38
        '
        'ConnectedStatusLabel
        '
        Me.ConnectedStatusLabel.Name = "ConnectedStatusLabel"
        Me.ConnectedStatusLabel.Size = New System.Drawing.Size(176, 20)
        Me.ConnectedStatusLabel.Text = "Connected/Disconnected"
        '
        'progressBarStrip
        '
        Me.progressBarStrip.Name = "progressBarStrip"
        Me.progressBarStrip.Size = New System.Drawing.Size(133, 20)
        Me.progressBarStrip.Visible = False
        '
        'dateLabel
        '
        Me.dateLabel.Name = "dateLabel"
        Me.dateLabel.Size = New System.Drawing.Size(41, 20)
        Me.dateLabel.Text = "Date"
        Me.dateLabel.Visible = False
        '
        'status
        '
        Me.status.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(81, 20)
        Me.status.Text = "Status Text"
        Me.status.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.AdminToolStripMenuItem, Me.ОбновлениеToolStripMenuItem, Me.ToolStripMenuItem5})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1064, 28)
        Me.MenuStrip1.TabIndex = 37
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10})
        Me.ToolStripMenuItem7.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(118, 24)
        Me.ToolStripMenuItem7.Text = "Новая версия"
        Me.ToolStripMenuItem7.Visible = False
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(250, 24)
        Me.ToolStripMenuItem8.Text = "Обновить версию"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(250, 24)
        Me.ToolStripMenuItem9.Text = "Запуск скрипта (Java)"
        Me.ToolStripMenuItem9.Visible = False
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(250, 24)
        Me.ToolStripMenuItem10.Text = "Меняем браузер (vb.net)"
        Me.ToolStripMenuItem10.Visible = False
        '
        'AdminToolStripMenuItem
        '
        Me.AdminToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.users_events, Me.CreateIcoToolStripMenuItem, Me.ToolStripSeparator3, Me.АрхивацияToolStripMenuItem, Me.ToolStripSeparator4, Me.SettingAccess, Me.MenuFileSetting, Me.MenuGetOpenFiles, Me.ToolStripSeparator5, Me.MenuMainFolder, Me.MenuFolderZIP})
        Me.AdminToolStripMenuItem.Name = "AdminToolStripMenuItem"
        Me.AdminToolStripMenuItem.Size = New System.Drawing.Size(131, 24)
        Me.AdminToolStripMenuItem.Text = "Администратор"
        Me.AdminToolStripMenuItem.Visible = False
        '
        'users_events
        '
        Me.users_events.Image = CType(resources.GetObject("users_events.Image"), System.Drawing.Image)
        Me.users_events.Name = "users_events"
        Me.users_events.Size = New System.Drawing.Size(274, 26)
        Me.users_events.Text = "События системы"
        '
        'CreateIcoToolStripMenuItem
        '
        Me.CreateIcoToolStripMenuItem.Name = "CreateIcoToolStripMenuItem"
        Me.CreateIcoToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.CreateIcoToolStripMenuItem.Text = "Создать иконку для запуска"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(271, 6)
        '
        'АрхивацияToolStripMenuItem
        '
        Me.АрхивацияToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КопированиеАрхивовToolStripMenuItem, Me.НачатьАрхивациюToolStripMenuItem, Me.ПапкаАрхивацииToolStripMenuItem})
        Me.АрхивацияToolStripMenuItem.Image = CType(resources.GetObject("АрхивацияToolStripMenuItem.Image"), System.Drawing.Image)
        Me.АрхивацияToolStripMenuItem.Name = "АрхивацияToolStripMenuItem"
        Me.АрхивацияToolStripMenuItem.Size = New System.Drawing.Size(274, 26)
        Me.АрхивацияToolStripMenuItem.Text = "Архивация"
        '
        'КопированиеАрхивовToolStripMenuItem
        '
        Me.КопированиеАрхивовToolStripMenuItem.Name = "КопированиеАрхивовToolStripMenuItem"
        Me.КопированиеАрхивовToolStripMenuItem.Size = New System.Drawing.Size(261, 24)
        Me.КопированиеАрхивовToolStripMenuItem.Text = "Копирование zip архивов"
        '
        'НачатьАрхивациюToolStripMenuItem
        '
        Me.НачатьАрхивациюToolStripMenuItem.Name = "НачатьАрхивациюToolStripMenuItem"
        Me.НачатьАрхивациюToolStripMenuItem.Size = New System.Drawing.Size(261, 24)
        Me.НачатьАрхивациюToolStripMenuItem.Text = "Архивация файлов. Старт"
        '
        'ПапкаАрхивацииToolStripMenuItem
        '
        Me.ПапкаАрхивацииToolStripMenuItem.Name = "ПапкаАрхивацииToolStripMenuItem"
        Me.ПапкаАрхивацииToolStripMenuItem.Size = New System.Drawing.Size(261, 24)
        Me.ПапкаАрхивацииToolStripMenuItem.Text = "Архивация файлов. Папка"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(271, 6)
        '
        'SettingAccess
        '
        Me.SettingAccess.Image = CType(resources.GetObject("SettingAccess.Image"), System.Drawing.Image)
        Me.SettingAccess.Name = "SettingAccess"
        Me.SettingAccess.Size = New System.Drawing.Size(274, 26)
        Me.SettingAccess.Text = "Настройка Access"
        '
        'MenuFileSetting
        '
        Me.MenuFileSetting.Image = CType(resources.GetObject("MenuFileSetting.Image"), System.Drawing.Image)
        Me.MenuFileSetting.Name = "MenuFileSetting"
        Me.MenuFileSetting.Size = New System.Drawing.Size(274, 26)
        Me.MenuFileSetting.Text = "Файл настроек"
        '
        'MenuGetOpenFiles
        '
        Me.MenuGetOpenFiles.Image = CType(resources.GetObject("MenuGetOpenFiles.Image"), System.Drawing.Image)
        Me.MenuGetOpenFiles.Name = "MenuGetOpenFiles"
        Me.MenuGetOpenFiles.Size = New System.Drawing.Size(274, 26)
        Me.MenuGetOpenFiles.Text = "Общие файлы"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(271, 6)
        '
        'MenuMainFolder
        '
        Me.MenuMainFolder.Image = CType(resources.GetObject("MenuMainFolder.Image"), System.Drawing.Image)
        Me.MenuMainFolder.Name = "MenuMainFolder"
        Me.MenuMainFolder.Size = New System.Drawing.Size(274, 26)
        Me.MenuMainFolder.Text = "Папка интерфейса"
        '
        'MenuFolderZIP
        '
        Me.MenuFolderZIP.Image = CType(resources.GetObject("MenuFolderZIP.Image"), System.Drawing.Image)
        Me.MenuFolderZIP.Name = "MenuFolderZIP"
        Me.MenuFolderZIP.Size = New System.Drawing.Size(274, 26)
        Me.MenuFolderZIP.Text = "Папка дистрибутива"
        '
        'ОбновлениеToolStripMenuItem
        '
        Me.ОбновлениеToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Update_Exists, Me.Update_Install, Me.Update_Reload})
        Me.ОбновлениеToolStripMenuItem.Name = "ОбновлениеToolStripMenuItem"
        Me.ОбновлениеToolStripMenuItem.Size = New System.Drawing.Size(109, 24)
        Me.ОбновлениеToolStripMenuItem.Text = "Обновление"
        '
        'Update_Exists
        '
        Me.Update_Exists.Name = "Update_Exists"
        Me.Update_Exists.Size = New System.Drawing.Size(278, 26)
        Me.Update_Exists.Text = "Проверить обновление"
        '
        'Update_Install
        '
        Me.Update_Install.Image = CType(resources.GetObject("Update_Install.Image"), System.Drawing.Image)
        Me.Update_Install.Name = "Update_Install"
        Me.Update_Install.Size = New System.Drawing.Size(278, 26)
        Me.Update_Install.Text = "Переустановить программу"
        '
        'Update_Reload
        '
        Me.Update_Reload.Name = "Update_Reload"
        Me.Update_Reload.Size = New System.Drawing.Size(278, 26)
        Me.Update_Reload.Text = "Перезагрузить интерфейс"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(116, 24)
        Me.ToolStripMenuItem5.Text = "О программе"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel1.BackgroundImage = My.Resources.Resources.background1
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CatalogMenu2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1036, 509)
        Me.TableLayoutPanel1.TabIndex = 39
        '
        'CatalogMenu2
        '
        Me.CatalogMenu2.AutoSize = True
        Me.CatalogMenu2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CatalogMenu2.BackColor = System.Drawing.Color.Transparent
        Me.CatalogMenu2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CatalogMenu2.Location = New System.Drawing.Point(18, 0)
        Me.CatalogMenu2.Margin = New System.Windows.Forms.Padding(0)
        Me.CatalogMenu2.MinimumSize = New System.Drawing.Size(800, 0)
        Me.CatalogMenu2.Name = "CatalogMenu2"
        Me.CatalogMenu2.Padding = New System.Windows.Forms.Padding(5)
        Me.CatalogMenu2.Size = New System.Drawing.Size(1000, 509)
        Me.CatalogMenu2.TabIndex = 0
        '
        'MainForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1036, 534)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Каталог программного обеспечения от http://www.softcatalog.example"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SynhroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents РазработчикToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WwwselsatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNewVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JavaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VbNetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОбновитьВерсиюToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПользователиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CashFlowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashFlowCBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BdkoCbox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents НсатройкаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ConnectedStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdminToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents users_events As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents progressBarStrip As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents dateLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents АрхивацияToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПапкаАрхивацииToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НачатьАрхивациюToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КопированиеАрхивовToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuGetOpenFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFileSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMainFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFolderZIP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОбновлениеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Update_Install As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Update_Reload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Update_Exists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateIcoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatalogMenu1 As Global.CatalogMenu
    Friend WithEvents CatalogMenu2 As Global.CatalogMenu
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

End Class
End Namespace
