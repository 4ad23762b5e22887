<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgramList_CopyProgram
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgramList_CopyProgram))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DatabaseFolder = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.IconName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DatabaseName = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButCatalog = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.ButHelp = New System.Windows.Forms.Button()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(61, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 62)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Общая папка:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DatabaseFolder
        '
        Me.DatabaseFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatabaseFolder.Enabled = False
        Me.DatabaseFolder.Location = New System.Drawing.Point(170, 98)
        Me.DatabaseFolder.Multiline = True
        Me.DatabaseFolder.Name = "DatabaseFolder"
        Me.DatabaseFolder.Size = New System.Drawing.Size(467, 56)
        Me.DatabaseFolder.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(64, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 31)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "База данных:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DatabaseFolder, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.IconName, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DatabaseName, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(640, 282)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'IconName
        '
        Me.IconName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IconName.Location = New System.Drawing.Point(170, 191)
        Me.IconName.Name = "IconName"
        Me.IconName.Size = New System.Drawing.Size(467, 25)
        Me.IconName.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(161, 45)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Название иконки на рабочем столе:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DatabaseName
        '
        Me.DatabaseName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatabaseName.Enabled = False
        Me.DatabaseName.FormattingEnabled = True
        Me.DatabaseName.Location = New System.Drawing.Point(170, 160)
        Me.DatabaseName.Name = "DatabaseName"
        Me.DatabaseName.Size = New System.Drawing.Size(467, 25)
        Me.DatabaseName.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.ButCatalog)
        Me.Panel1.Controls.Add(Me.ButCancel)
        Me.Panel1.Controls.Add(Me.ButHelp)
        Me.Panel1.Controls.Add(Me.ButOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(3, 236)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(634, 43)
        Me.Panel1.TabIndex = 7
        '
        'ButCatalog
        '
        Me.ButCatalog.AutoSize = True
        Me.ButCatalog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButCatalog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButCatalog.Location = New System.Drawing.Point(4, 2)
        Me.ButCatalog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButCatalog.Name = "ButCatalog"
        Me.ButCatalog.Padding = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ButCatalog.Size = New System.Drawing.Size(248, 39)
        Me.ButCatalog.TabIndex = 30
        Me.ButCatalog.Text = "Папка хранения рабочих версий"
        Me.ButCatalog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButCatalog.UseVisualStyleBackColor = True
        '
        'ButCancel
        '
        Me.ButCancel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButCancel.AutoSize = True
        Me.ButCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButCancel.Location = New System.Drawing.Point(553, 2)
        Me.ButCancel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Padding = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ButCancel.Size = New System.Drawing.Size(81, 39)
        Me.ButCancel.TabIndex = 31
        Me.ButCancel.Text = "Отмена"
        Me.ButCancel.UseVisualStyleBackColor = True
        '
        'ButHelp
        '
        Me.ButHelp.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButHelp.AutoSize = True
        Me.ButHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButHelp.Location = New System.Drawing.Point(387, 2)
        Me.ButHelp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButHelp.Name = "ButHelp"
        Me.ButHelp.Padding = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ButHelp.Size = New System.Drawing.Size(86, 39)
        Me.ButHelp.TabIndex = 30
        Me.ButHelp.Text = "Справка"
        Me.ButHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButHelp.UseVisualStyleBackColor = True
        '
        'ButOK
        '
        Me.ButOK.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButOK.AutoSize = True
        Me.ButOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButOK.Image = CType(resources.GetObject("ButOK.Image"), System.Drawing.Image)
        Me.ButOK.Location = New System.Drawing.Point(476, 2)
        Me.ButOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Padding = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ButOK.Size = New System.Drawing.Size(74, 39)
        Me.ButOK.TabIndex = 30
        Me.ButOK.Text = "  OK"
        Me.ButOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButOK.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(634, 89)
        Me.Panel2.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(634, 89)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ProgramList_CopyProgram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackgroundImage = Global.My.Resources.Resources.background2
        Me.ClientSize = New System.Drawing.Size(660, 302)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Name = "ProgramList_CopyProgram"
        Me.Padding = New System.Windows.Forms.Padding(10, 10, 10, 10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Создание рабочей версии"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DatabaseFolder As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents ButOK As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents IconName As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DatabaseName As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents ButHelp As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ButCatalog As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
