<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ProgramGroup
    Inherits System.Windows.Forms.UserControl

    'Control переопределяет метод Dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgramGroup))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel_Text = New System.Windows.Forms.TableLayoutPanel()
        Me.Caption = New System.Windows.Forms.Label()
        Me.Notes = New System.Windows.Forms.Label()
        Me.PanelLogo = New System.Windows.Forms.Panel()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel_Text.SuspendLayout()
        Me.PanelLogo.SuspendLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel_Text)
        Me.GroupBox1.Controls.Add(Me.PanelLogo)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(418, 122)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel_Text
        '
        Me.TableLayoutPanel_Text.AutoSize = True
        Me.TableLayoutPanel_Text.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_Text.ColumnCount = 1
        Me.TableLayoutPanel_Text.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Text.Controls.Add(Me.Caption, 0, 0)
        Me.TableLayoutPanel_Text.Controls.Add(Me.Notes, 0, 1)
        Me.TableLayoutPanel_Text.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Text.ForeColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel_Text.Location = New System.Drawing.Point(68, 7)
        Me.TableLayoutPanel_Text.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel_Text.Name = "TableLayoutPanel_Text"
        Me.TableLayoutPanel_Text.RowCount = 2
        Me.TableLayoutPanel_Text.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Text.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Text.Size = New System.Drawing.Size(346, 111)
        Me.TableLayoutPanel_Text.TabIndex = 6
        '
        'Caption
        '
        Me.Caption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Caption.Font = New System.Drawing.Font("Arial Narrow", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Caption.ForeColor = System.Drawing.Color.White
        Me.Caption.Location = New System.Drawing.Point(3, 0)
        Me.Caption.Name = "Caption"
        Me.Caption.Padding = New System.Windows.Forms.Padding(5)
        Me.Caption.Size = New System.Drawing.Size(340, 45)
        Me.Caption.TabIndex = 3
        Me.Caption.Text = "Caption1"
        Me.Caption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Notes
        '
        Me.Notes.AutoSize = True
        Me.Notes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Notes.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Notes.ForeColor = System.Drawing.Color.White
        Me.Notes.Location = New System.Drawing.Point(3, 45)
        Me.Notes.Name = "Notes"
        Me.Notes.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Notes.Size = New System.Drawing.Size(340, 66)
        Me.Notes.TabIndex = 4
        Me.Notes.Text = "Label1"
        '
        'PanelLogo
        '
        Me.PanelLogo.AutoSize = True
        Me.PanelLogo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelLogo.Controls.Add(Me.Logo)
        Me.PanelLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLogo.Location = New System.Drawing.Point(4, 7)
        Me.PanelLogo.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelLogo.Name = "PanelLogo"
        Me.PanelLogo.Size = New System.Drawing.Size(64, 111)
        Me.PanelLogo.TabIndex = 5
        '
        'Logo
        '
        Me.Logo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Logo.Location = New System.Drawing.Point(0, 0)
        Me.Logo.Margin = New System.Windows.Forms.Padding(4)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(64, 111)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logo.TabIndex = 4
        Me.Logo.TabStop = False
        '
        'ProgramGroup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(130, 130)
        Me.Name = "ProgramGroup"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.Size = New System.Drawing.Size(426, 130)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel_Text.ResumeLayout(False)
        Me.TableLayoutPanel_Text.PerformLayout()
        Me.PanelLogo.ResumeLayout(False)
        Me.PanelLogo.PerformLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents PanelLogo As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel_Text As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Caption As System.Windows.Forms.Label
    Friend WithEvents Notes As System.Windows.Forms.Label

End Class
