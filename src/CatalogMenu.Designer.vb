<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CatalogMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CatalogMenu))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button_Favorit = New System.Windows.Forms.Button()
        Me.LogoCatalogPanel = New System.Windows.Forms.Panel()
        Me.ComboBox_Setting = New System.Windows.Forms.ComboBox()
        Me.LogoCatalog = New System.Windows.Forms.PictureBox()
        Me.LogoCopyright = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.ProgramList1 = New ProgramList()
        Me.Start_Text = New System.Windows.Forms.RichTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.LogoCatalogPanel.SuspendLayout()
        CType(Me.LogoCatalog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackgroundImage = Global.My.Resources.Resources.background2
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LogoCatalogPanel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LogoCopyright, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(990, 562)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.Button_Favorit)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(5, 119)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(220, 379)
        Me.FlowLayoutPanel1.TabIndex = 2
        Me.FlowLayoutPanel1.TabStop = True
        '
        'Button_Favorit
        '
        Me.Button_Favorit.AutoSize = True
        Me.Button_Favorit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_Favorit.BackColor = System.Drawing.Color.Transparent
        Me.Button_Favorit.BackgroundImage = Global.My.Resources.Resources.background2
        Me.Button_Favorit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Favorit.FlatAppearance.BorderSize = 0
        Me.Button_Favorit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlowLayoutPanel1.SetFlowBreak(Me.Button_Favorit, True)
        Me.Button_Favorit.ForeColor = System.Drawing.Color.White
        Me.Button_Favorit.Location = New System.Drawing.Point(0, 0)
        Me.Button_Favorit.Margin = New System.Windows.Forms.Padding(0)
        Me.Button_Favorit.Name = "Button_Favorit"
        Me.Button_Favorit.Size = New System.Drawing.Size(128, 34)
        Me.Button_Favorit.TabIndex = 0
        Me.Button_Favorit.Text = "ПРОВЕРКА"
        Me.Button_Favorit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Favorit.UseVisualStyleBackColor = True
        Me.Button_Favorit.Visible = False
        '
        'LogoCatalogPanel
        '
        Me.LogoCatalogPanel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LogoCatalogPanel.AutoSize = True
        Me.LogoCatalogPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LogoCatalogPanel.BackColor = System.Drawing.Color.Transparent
        Me.LogoCatalogPanel.Controls.Add(Me.ComboBox_Setting)
        Me.LogoCatalogPanel.Controls.Add(Me.LogoCatalog)
        Me.LogoCatalogPanel.Location = New System.Drawing.Point(8, 8)
        Me.LogoCatalogPanel.Name = "LogoCatalogPanel"
        Me.LogoCatalogPanel.Size = New System.Drawing.Size(214, 108)
        Me.LogoCatalogPanel.TabIndex = 1
        '
        'ComboBox_Setting
        '
        Me.ComboBox_Setting.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ComboBox_Setting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Setting.Font = New System.Drawing.Font("Arial Narrow", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ComboBox_Setting.FormattingEnabled = True
        Me.ComboBox_Setting.Location = New System.Drawing.Point(0, 78)
        Me.ComboBox_Setting.Name = "ComboBox_Setting"
        Me.ComboBox_Setting.Size = New System.Drawing.Size(214, 30)
        Me.ComboBox_Setting.TabIndex = 2
        '
        'LogoCatalog
        '
        Me.LogoCatalog.BackColor = System.Drawing.Color.Transparent
        Me.LogoCatalog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoCatalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogoCatalog.Image = Global.My.Resources.Resources.Logo
        Me.LogoCatalog.Location = New System.Drawing.Point(0, 0)
        Me.LogoCatalog.Margin = New System.Windows.Forms.Padding(0)
        Me.LogoCatalog.Name = "LogoCatalog"
        Me.LogoCatalog.Padding = New System.Windows.Forms.Padding(0, 0, 0, 30)
        Me.LogoCatalog.Size = New System.Drawing.Size(214, 108)
        Me.LogoCatalog.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoCatalog.TabIndex = 0
        Me.LogoCatalog.TabStop = False
        '
        'LogoCopyright
        '
        Me.LogoCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LogoCopyright.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogoCopyright.ForeColor = System.Drawing.Color.White
        Me.LogoCopyright.Location = New System.Drawing.Point(5, 498)
        Me.LogoCopyright.Margin = New System.Windows.Forms.Padding(0)
        Me.LogoCopyright.Name = "LogoCopyright"
        Me.LogoCopyright.Size = New System.Drawing.Size(220, 59)
        Me.LogoCopyright.TabIndex = 1
        Me.LogoCopyright.Text = "Example Soft Co." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright © 2002-2014"
        Me.LogoCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(225, 5)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel1.SetRowSpan(Me.TableLayoutPanel2, 3)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(83, 552)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(0, 522)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(83, 30)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 1
        Me.PictureBox4.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(83, 522)
        Me.Panel1.TabIndex = 2
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_Main, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(308, 5)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel1.SetRowSpan(Me.TableLayoutPanel4, 3)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(677, 552)
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'Panel_Main
        '
        Me.Panel_Main.BackColor = System.Drawing.Color.White
        Me.Panel_Main.Controls.Add(Me.ProgramList1)
        Me.Panel_Main.Controls.Add(Me.Start_Text)
        Me.Panel_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Main.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Main.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel_Main.Size = New System.Drawing.Size(677, 552)
        Me.Panel_Main.TabIndex = 1
        '
        'ProgramList1
        '
        Me.ProgramList1.AutoSize = True
        Me.ProgramList1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ProgramList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgramList1.Location = New System.Drawing.Point(10, 10)
        Me.ProgramList1.Margin = New System.Windows.Forms.Padding(0)
        Me.ProgramList1.Name = "ProgramList1"
        Me.ProgramList1.Size = New System.Drawing.Size(657, 532)
        Me.ProgramList1.TabIndex = 0
        '
        'Start_Text
        '
        Me.Start_Text.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Start_Text.Cursor = System.Windows.Forms.Cursors.Default
        Me.Start_Text.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Start_Text.Location = New System.Drawing.Point(10, 10)
        Me.Start_Text.Margin = New System.Windows.Forms.Padding(0)
        Me.Start_Text.Name = "Start_Text"
        Me.Start_Text.Size = New System.Drawing.Size(657, 532)
        Me.Start_Text.TabIndex = 0
        Me.Start_Text.Text = ""
        Me.Start_Text.Visible = False
        '
        'CatalogMenu
        '
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CatalogMenu"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(1000, 572)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.LogoCatalogPanel.ResumeLayout(False)
        Me.LogoCatalogPanel.PerformLayout()
        CType(Me.LogoCatalog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Image_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Copyright As System.Windows.Forms.Panel
    Friend WithEvents Panel_Menu As System.Windows.Forms.Panel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LogoCatalog As System.Windows.Forms.PictureBox
    Friend WithEvents LogoCatalogPanel As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button_Favorit As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents LogoCopyright As System.Windows.Forms.Label
    Friend WithEvents Start_Text As System.Windows.Forms.RichTextBox
    Friend WithEvents ProgramList1 As ProgramList
    Friend WithEvents ComboBox_Setting As System.Windows.Forms.ComboBox
End Class
