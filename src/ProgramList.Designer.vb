<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgramList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Мои программы", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Администрирование", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Excel", "MS Excel.png")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Сихронизация", "irkick.png")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Администратор", "setup_assistant.png")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgramList))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox_Programs = New System.Windows.Forms.GroupBox()
        Me.ListViewMenu = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MenuRight = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem_Start = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_CopyProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_WebSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_BuyProg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_AddFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_DeleteFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_SaveFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_RestoreFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_CreateIcon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_UpdateProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Reset = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_DeleteFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem_OpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_OpenMainFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_OpenFolderCatalog = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuProgramInstall = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Caption = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox_Programs.SuspendLayout()
        Me.MenuRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "alert.png")
        Me.ImageList1.Images.SetKeyName(1, "irkick.png")
        Me.ImageList1.Images.SetKeyName(2, "setup_assistant.png")
        Me.ImageList1.Images.SetKeyName(3, "vcalendar.png")
        Me.ImageList1.Images.SetKeyName(4, "MS Excel.png")
        Me.ImageList1.Images.SetKeyName(5, "MS Word.png")
        Me.ImageList1.Images.SetKeyName(6, "logo.png")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "alert.png")
        Me.ImageList2.Images.SetKeyName(1, "irkick.png")
        Me.ImageList2.Images.SetKeyName(2, "setup_assistant.png")
        Me.ImageList2.Images.SetKeyName(3, "vcalendar.png")
        Me.ImageList2.Images.SetKeyName(4, "MS Excel.png")
        Me.ImageList2.Images.SetKeyName(5, "MS Word.png")
        Me.ImageList2.Images.SetKeyName(6, "logo.png")
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox_Programs, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel_Caption, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(106, 129)
        Me.TableLayoutPanel2.TabIndex = 31
        '
        'GroupBox_Programs
        '
        Me.GroupBox_Programs.AutoSize = True
        Me.GroupBox_Programs.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox_Programs.Controls.Add(Me.ListViewMenu)
        Me.GroupBox_Programs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Programs.Location = New System.Drawing.Point(4, 106)
        Me.GroupBox_Programs.Margin = New System.Windows.Forms.Padding(4, 0, 4, 4)
        Me.GroupBox_Programs.Name = "GroupBox_Programs"
        Me.GroupBox_Programs.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_Programs.Size = New System.Drawing.Size(98, 19)
        Me.GroupBox_Programs.TabIndex = 30
        Me.GroupBox_Programs.TabStop = False
        '
        'ListViewMenu
        '
        Me.ListViewMenu.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListViewMenu.Alignment = System.Windows.Forms.ListViewAlignment.Default
        Me.ListViewMenu.BackColor = System.Drawing.SystemColors.Window
        Me.ListViewMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewMenu.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListViewMenu.ContextMenuStrip = Me.MenuRight
        Me.ListViewMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListViewMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewMenu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListViewMenu.GridLines = True
        ListViewGroup1.Header = "Мои программы"
        ListViewGroup1.Name = "MyPrograms"
        ListViewGroup2.Header = "Администрирование"
        ListViewGroup2.Name = "MyAdmin"
        Me.ListViewMenu.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.ListViewMenu.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewMenu.HideSelection = False
        Me.ListViewMenu.HoverSelection = True
        ListViewItem1.StateImageIndex = 0
        ListViewItem1.Tag = "excel"
        ListViewItem1.ToolTipText = "Запуск Microsoft Excel"
        ListViewItem2.StateImageIndex = 0
        ListViewItem2.Tag = "update"
        ListViewItem2.ToolTipText = "Синхронизация всех офисов"
        ListViewItem3.StateImageIndex = 0
        ListViewItem3.Tag = "admin"
        ListViewItem3.ToolTipText = "Настройка специальных параметров системы"
        Me.ListViewMenu.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.ListViewMenu.LargeImageList = Me.ImageList1
        Me.ListViewMenu.Location = New System.Drawing.Point(3, 17)
        Me.ListViewMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewMenu.MultiSelect = False
        Me.ListViewMenu.Name = "ListViewMenu"
        Me.ListViewMenu.ShowItemToolTips = True
        Me.ListViewMenu.Size = New System.Drawing.Size(92, 0)
        Me.ListViewMenu.SmallImageList = Me.ImageList1
        Me.ListViewMenu.TabIndex = 0
        Me.ListViewMenu.UseCompatibleStateImageBehavior = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 220
        '
        'MenuRight
        '
        Me.MenuRight.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuRight.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuRight.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_Start, Me.MenuItem_CopyProgram, Me.ToolStripSeparator4, Me.MenuItem_WebSite, Me.MenuItem_BuyProg, Me.ToolStripSeparator2, Me.MenuItem_AddFavorite, Me.MenuItem_DeleteFavorite, Me.MenuItem_SaveFavorite, Me.ToolStripMenuItem_RestoreFavorite, Me.MenuItem_CreateIcon, Me.ToolStripSeparator1, Me.MenuItem_UpdateProgram, Me.MenuItem_Reset, Me.MenuItem_DeleteFolder, Me.ToolStripSeparator3, Me.MenuItem_OpenFolder, Me.MenuItem_OpenMainFolder, Me.MenuItem_OpenFolderCatalog, Me.MenuProgramInstall})
        Me.MenuRight.Name = "ContextMenuStrip1"
        Me.MenuRight.Size = New System.Drawing.Size(318, 508)
        '
        'MenuItem_Start
        '
        Me.MenuItem_Start.Image = CType(resources.GetObject("MenuItem_Start.Image"), System.Drawing.Image)
        Me.MenuItem_Start.Name = "MenuItem_Start"
        Me.MenuItem_Start.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_Start.Text = "Запустить программу"
        '
        'MenuItem_CopyProgram
        '
        Me.MenuItem_CopyProgram.Image = CType(resources.GetObject("MenuItem_CopyProgram.Image"), System.Drawing.Image)
        Me.MenuItem_CopyProgram.Name = "MenuItem_CopyProgram"
        Me.MenuItem_CopyProgram.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_CopyProgram.Text = "Создать рабочую версию"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(314, 6)
        '
        'MenuItem_WebSite
        '
        Me.MenuItem_WebSite.Image = CType(resources.GetObject("MenuItem_WebSite.Image"), System.Drawing.Image)
        Me.MenuItem_WebSite.Name = "MenuItem_WebSite"
        Me.MenuItem_WebSite.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_WebSite.Text = "Сайт программы"
        '
        'MenuItem_BuyProg
        '
        Me.MenuItem_BuyProg.Image = CType(resources.GetObject("MenuItem_BuyProg.Image"), System.Drawing.Image)
        Me.MenuItem_BuyProg.Name = "MenuItem_BuyProg"
        Me.MenuItem_BuyProg.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_BuyProg.Text = "Купить программу"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(314, 6)
        '
        'MenuItem_AddFavorite
        '
        Me.MenuItem_AddFavorite.Image = CType(resources.GetObject("MenuItem_AddFavorite.Image"), System.Drawing.Image)
        Me.MenuItem_AddFavorite.Name = "MenuItem_AddFavorite"
        Me.MenuItem_AddFavorite.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_AddFavorite.Text = "Добавить в Избранное"
        '
        'MenuItem_DeleteFavorite
        '
        Me.MenuItem_DeleteFavorite.Name = "MenuItem_DeleteFavorite"
        Me.MenuItem_DeleteFavorite.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_DeleteFavorite.Text = "Удалить из Избранное"
        '
        'MenuItem_SaveFavorite
        '
        Me.MenuItem_SaveFavorite.Image = CType(resources.GetObject("MenuItem_SaveFavorite.Image"), System.Drawing.Image)
        Me.MenuItem_SaveFavorite.Name = "MenuItem_SaveFavorite"
        Me.MenuItem_SaveFavorite.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_SaveFavorite.Text = "Запомнить Избранное на диск"
        Me.MenuItem_SaveFavorite.Visible = False
        '
        'ToolStripMenuItem_RestoreFavorite
        '
        Me.ToolStripMenuItem_RestoreFavorite.Image = CType(resources.GetObject("ToolStripMenuItem_RestoreFavorite.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem_RestoreFavorite.Name = "ToolStripMenuItem_RestoreFavorite"
        Me.ToolStripMenuItem_RestoreFavorite.Size = New System.Drawing.Size(317, 30)
        Me.ToolStripMenuItem_RestoreFavorite.Text = "Восстановить Избранное с диска"
        Me.ToolStripMenuItem_RestoreFavorite.Visible = False
        '
        'MenuItem_CreateIcon
        '
        Me.MenuItem_CreateIcon.Name = "MenuItem_CreateIcon"
        Me.MenuItem_CreateIcon.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_CreateIcon.Text = "Создать иконку на рабочем столе"
        Me.MenuItem_CreateIcon.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(314, 6)
        '
        'MenuItem_UpdateProgram
        '
        Me.MenuItem_UpdateProgram.Image = CType(resources.GetObject("MenuItem_UpdateProgram.Image"), System.Drawing.Image)
        Me.MenuItem_UpdateProgram.Name = "MenuItem_UpdateProgram"
        Me.MenuItem_UpdateProgram.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_UpdateProgram.Text = "Обновить программу"
        Me.MenuItem_UpdateProgram.Visible = False
        '
        'MenuItem_Reset
        '
        Me.MenuItem_Reset.Image = CType(resources.GetObject("MenuItem_Reset.Image"), System.Drawing.Image)
        Me.MenuItem_Reset.Name = "MenuItem_Reset"
        Me.MenuItem_Reset.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_Reset.Text = "Переустановить программу"
        '
        'MenuItem_DeleteFolder
        '
        Me.MenuItem_DeleteFolder.Image = CType(resources.GetObject("MenuItem_DeleteFolder.Image"), System.Drawing.Image)
        Me.MenuItem_DeleteFolder.Name = "MenuItem_DeleteFolder"
        Me.MenuItem_DeleteFolder.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_DeleteFolder.Text = "Удалить папку с программой"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(314, 6)
        '
        'MenuItem_OpenFolder
        '
        Me.MenuItem_OpenFolder.Image = CType(resources.GetObject("MenuItem_OpenFolder.Image"), System.Drawing.Image)
        Me.MenuItem_OpenFolder.Name = "MenuItem_OpenFolder"
        Me.MenuItem_OpenFolder.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_OpenFolder.Text = "Папка программы"
        '
        'MenuItem_OpenMainFolder
        '
        Me.MenuItem_OpenMainFolder.Image = CType(resources.GetObject("MenuItem_OpenMainFolder.Image"), System.Drawing.Image)
        Me.MenuItem_OpenMainFolder.Name = "MenuItem_OpenMainFolder"
        Me.MenuItem_OpenMainFolder.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_OpenMainFolder.Text = "Папка всех программ каталога"
        Me.MenuItem_OpenMainFolder.Visible = False
        '
        'MenuItem_OpenFolderCatalog
        '
        Me.MenuItem_OpenFolderCatalog.Image = CType(resources.GetObject("MenuItem_OpenFolderCatalog.Image"), System.Drawing.Image)
        Me.MenuItem_OpenFolderCatalog.Name = "MenuItem_OpenFolderCatalog"
        Me.MenuItem_OpenFolderCatalog.Size = New System.Drawing.Size(317, 30)
        Me.MenuItem_OpenFolderCatalog.Text = "Папка каталога"
        '
        'MenuProgramInstall
        '
        Me.MenuProgramInstall.Image = CType(resources.GetObject("MenuProgramInstall.Image"), System.Drawing.Image)
        Me.MenuProgramInstall.Name = "MenuProgramInstall"
        Me.MenuProgramInstall.Size = New System.Drawing.Size(317, 30)
        Me.MenuProgramInstall.Text = "Добавление приложения"
        Me.MenuProgramInstall.Visible = False
        '
        'Panel_Caption
        '
        Me.Panel_Caption.AutoSize = True
        Me.Panel_Caption.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel_Caption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Caption.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Caption.MinimumSize = New System.Drawing.Size(100, 100)
        Me.Panel_Caption.Name = "Panel_Caption"
        Me.Panel_Caption.Size = New System.Drawing.Size(100, 100)
        Me.Panel_Caption.TabIndex = 31
        '
        'ProgramList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ProgramList"
        Me.Size = New System.Drawing.Size(106, 129)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox_Programs.ResumeLayout(False)
        Me.MenuRight.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox_Programs As System.Windows.Forms.GroupBox
    Friend WithEvents ListViewMenu As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuRight As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem_OpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProgramInstall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_DeleteFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Start As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_Caption As System.Windows.Forms.Panel
    Friend WithEvents MenuItem_UpdateProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_CreateIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_AddFavorite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_WebSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_BuyProg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_SaveFavorite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_OpenMainFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_OpenFolderCatalog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Reset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_CopyProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_DeleteFavorite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_RestoreFavorite As System.Windows.Forms.ToolStripMenuItem
End Class
