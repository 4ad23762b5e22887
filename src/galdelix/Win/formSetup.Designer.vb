Namespace galdelix.Win
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSetup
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


    Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
    Friend WithEvents FolderOUT As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formSetup))
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelProductName = New System.Windows.Forms.Label()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ProgressBox = New System.Windows.Forms.PictureBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.FolderOUT = New System.Windows.Forms.Label()
        Me.LogoProgram = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.LabelSite = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButSelectFolder = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.ProgressBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoProgram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel.ColumnCount = 4
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel.Controls.Add(Me.LabelProductName, 2, 0)
        Me.TableLayoutPanel.Controls.Add(Me.TextBoxDescription, 2, 5)
        Me.TableLayoutPanel.Controls.Add(Me.FlowLayoutPanel1, 2, 6)
        Me.TableLayoutPanel.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel.Controls.Add(Me.LogoPictureBox, 3, 0)
        Me.TableLayoutPanel.Controls.Add(Me.LogoProgram, 1, 5)
        Me.TableLayoutPanel.Controls.Add(Me.Label3, 1, 1)
        Me.TableLayoutPanel.Controls.Add(Me.Label4, 1, 2)
        Me.TableLayoutPanel.Controls.Add(Me.Label7, 1, 4)
        Me.TableLayoutPanel.Controls.Add(Me.LabelCopyright, 2, 1)
        Me.TableLayoutPanel.Controls.Add(Me.LabelSite, 2, 2)
        Me.TableLayoutPanel.Controls.Add(Me.Panel1, 2, 4)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 7
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.Size = New System.Drawing.Size(738, 575)
        Me.TableLayoutPanel.TabIndex = 0
        '
        'LabelProductName
        '
        Me.LabelProductName.AutoSize = True
        Me.LabelProductName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelProductName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelProductName.ForeColor = System.Drawing.Color.Yellow
        Me.LabelProductName.Location = New System.Drawing.Point(142, 0)
        Me.LabelProductName.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(504, 27)
        Me.LabelProductName.TabIndex = 0
        Me.LabelProductName.Text = "Каталог программ от Zalrovel.ru"
        Me.LabelProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelProductName, "Устанавливаемая программа")
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TableLayoutPanel.SetColumnSpan(Me.TextBoxDescription, 2)
        Me.TextBoxDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDescription.Location = New System.Drawing.Point(142, 118)
        Me.TextBoxDescription.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.ReadOnly = True
        Me.TextBoxDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxDescription.Size = New System.Drawing.Size(596, 409)
        Me.TextBoxDescription.TabIndex = 0
        Me.TextBoxDescription.TabStop = False
        Me.TextBoxDescription.Text = "О программе:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Данная программа установит на ваш компьютер программу Каталог Zalrovel.ru"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.ProgressBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.OKButton)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButCancel)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(392, 530)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(343, 42)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'ProgressBox
        '
        Me.ProgressBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ProgressBox.Image = CType(resources.GetObject("ProgressBox.Image"), System.Drawing.Image)
        Me.ProgressBox.Location = New System.Drawing.Point(3, 13)
        Me.ProgressBox.Name = "ProgressBox"
        Me.ProgressBox.Size = New System.Drawing.Size(105, 16)
        Me.ProgressBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ProgressBox.TabIndex = 1
        Me.ProgressBox.TabStop = False
        Me.ProgressBox.Visible = False
        '
        'OKButton
        '
        Me.OKButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.Color.Black
        Me.OKButton.Location = New System.Drawing.Point(115, 4)
        Me.OKButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(116, 34)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "Установить"
        Me.ToolTip1.SetToolTip(Me.OKButton, "Установить программу")
        '
        'ButCancel
        '
        Me.ButCancel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButCancel.ForeColor = System.Drawing.Color.Black
        Me.ButCancel.Location = New System.Drawing.Point(239, 4)
        Me.ButCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(100, 34)
        Me.ButCancel.TabIndex = 0
        Me.ButCancel.Text = "Отмена"
        Me.ToolTip1.SetToolTip(Me.ButCancel, "Отменить установку программ")
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(97, 27)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Программа:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(650, 4)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Padding = New System.Windows.Forms.Padding(10)
        Me.TableLayoutPanel.SetRowSpan(Me.LogoPictureBox, 5)
        Me.LogoPictureBox.Size = New System.Drawing.Size(84, 84)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'FolderOUT
        '
        Me.FolderOUT.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FolderOUT.AutoSize = True
        Me.FolderOUT.ForeColor = System.Drawing.Color.Yellow
        Me.FolderOUT.Location = New System.Drawing.Point(9, 4)
        Me.FolderOUT.Margin = New System.Windows.Forms.Padding(0)
        Me.FolderOUT.MaximumSize = New System.Drawing.Size(0, 22)
        Me.FolderOUT.Name = "FolderOUT"
        Me.FolderOUT.Size = New System.Drawing.Size(65, 17)
        Me.FolderOUT.TabIndex = 0
        Me.FolderOUT.Text = "Папка ..."
        Me.FolderOUT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.FolderOUT, "Папка установки каталога")
        '
        'LogoProgram
        '
        Me.LogoProgram.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LogoProgram.Location = New System.Drawing.Point(21, 111)
        Me.LogoProgram.Name = "LogoProgram"
        Me.LogoProgram.Padding = New System.Windows.Forms.Padding(5)
        Me.LogoProgram.Size = New System.Drawing.Size(100, 50)
        Me.LogoProgram.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoProgram.TabIndex = 4
        Me.LogoProgram.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(77, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(5)
        Me.Label3.Size = New System.Drawing.Size(62, 27)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Автор:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(5)
        Me.Label4.Size = New System.Drawing.Size(107, 27)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Сайт автора:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(5)
        Me.Label7.Size = New System.Drawing.Size(136, 27)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Папка установки:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCopyright
        '
        Me.LabelCopyright.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCopyright.AutoSize = True
        Me.LabelCopyright.ForeColor = System.Drawing.Color.Yellow
        Me.LabelCopyright.Location = New System.Drawing.Point(142, 32)
        Me.LabelCopyright.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelCopyright.MaximumSize = New System.Drawing.Size(0, 22)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(123, 17)
        Me.LabelCopyright.TabIndex = 0
        Me.LabelCopyright.Text = "Авторские права"
        Me.LabelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelCopyright, "Разработчик программы")
        '
        'LabelSite
        '
        Me.LabelSite.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelSite.AutoSize = True
        Me.LabelSite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSite.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelSite.ForeColor = System.Drawing.Color.Yellow
        Me.LabelSite.Location = New System.Drawing.Point(142, 59)
        Me.LabelSite.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelSite.Name = "LabelSite"
        Me.LabelSite.Size = New System.Drawing.Size(161, 17)
        Me.LabelSite.TabIndex = 3
        Me.LabelSite.Text = "http://www.zalrovel.ru"
        Me.ToolTip1.SetToolTip(Me.LabelSite, "Нажмите на ссылку для перехода на сайт")
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.ButSelectFolder)
        Me.Panel1.Controls.Add(Me.FolderOUT)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(142, 81)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 27)
        Me.Panel1.TabIndex = 5
        '
        'ButSelectFolder
        '
        Me.ButSelectFolder.AutoSize = True
        Me.ButSelectFolder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButSelectFolder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButSelectFolder.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButSelectFolder.ForeColor = System.Drawing.Color.Black
        Me.ButSelectFolder.Location = New System.Drawing.Point(474, 0)
        Me.ButSelectFolder.Name = "ButSelectFolder"
        Me.ButSelectFolder.Size = New System.Drawing.Size(30, 27)
        Me.ButSelectFolder.TabIndex = 1
        Me.ButSelectFolder.Text = "..."
        Me.ToolTip1.SetToolTip(Me.ButSelectFolder, "Выбрать новую папку каталога")
        Me.ButSelectFolder.UseVisualStyleBackColor = True
        '
        'formSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BackgroundImage = Global.My.Resources.background2
        Me.CancelButton = Me.ButCancel
        Me.ClientSize = New System.Drawing.Size(762, 599)
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSetup"
        Me.Padding = New System.Windows.Forms.Padding(12)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Установка программ"
        Me.TopMost = True
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.ProgressBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoProgram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelSite As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProgressBox As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents LogoProgram As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButSelectFolder As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
