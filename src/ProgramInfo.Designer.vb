<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgramInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgramInfo))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.NumberVersion = New System.Windows.Forms.ComboBox()
        Me.ButExe = New System.Windows.Forms.Button()
        Me.ButProg = New System.Windows.Forms.Button()
        Me.ButBuy = New System.Windows.Forms.Button()
        Me.Button_sync = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.subject = New System.Windows.Forms.Label()
        Me.ButLoadMsAccess = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Logo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(804, 268)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'Logo
        '
        Me.Logo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Logo.Location = New System.Drawing.Point(5, 5)
        Me.Logo.Margin = New System.Windows.Forms.Padding(5)
        Me.Logo.Name = "Logo"
        Me.TableLayoutPanel1.SetRowSpan(Me.Logo, 3)
        Me.Logo.Size = New System.Drawing.Size(64, 258)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logo.TabIndex = 4
        Me.Logo.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(77, 53)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(724, 111)
        Me.TextBox1.TabIndex = 2
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.NumberVersion)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButExe)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButProg)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButBuy)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButLoadMsAccess)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button_sync)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(74, 172)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0, 4, 3, 4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(727, 92)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'NumberVersion
        '
        Me.NumberVersion.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumberVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.NumberVersion.FormattingEnabled = True
        Me.NumberVersion.Location = New System.Drawing.Point(3, 10)
        Me.NumberVersion.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NumberVersion.Name = "NumberVersion"
        Me.NumberVersion.Size = New System.Drawing.Size(271, 25)
        Me.NumberVersion.TabIndex = 6
        '
        'ButExe
        '
        Me.ButExe.AutoSize = True
        Me.ButExe.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButExe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButExe.CausesValidation = False
        Me.ButExe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButExe.Image = CType(resources.GetObject("ButExe.Image"), System.Drawing.Image)
        Me.ButExe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButExe.Location = New System.Drawing.Point(281, 4)
        Me.ButExe.Margin = New System.Windows.Forms.Padding(4)
        Me.ButExe.Name = "ButExe"
        Me.ButExe.Size = New System.Drawing.Size(97, 38)
        Me.ButExe.TabIndex = 5
        Me.ButExe.Text = "СТАРТ"
        Me.ButExe.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButExe, "Запуск программы")
        Me.ButExe.UseVisualStyleBackColor = True
        '
        'ButProg
        '
        Me.ButProg.AutoSize = True
        Me.ButProg.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButProg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButProg.Image = CType(resources.GetObject("ButProg.Image"), System.Drawing.Image)
        Me.ButProg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButProg.Location = New System.Drawing.Point(386, 4)
        Me.ButProg.Margin = New System.Windows.Forms.Padding(4)
        Me.ButProg.Name = "ButProg"
        Me.ButProg.Size = New System.Drawing.Size(116, 38)
        Me.ButProg.TabIndex = 2
        Me.ButProg.Text = "Web сайт"
        Me.ButProg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButProg, "Перейти на страницу программы")
        Me.ButProg.UseVisualStyleBackColor = True
        '
        'ButBuy
        '
        Me.ButBuy.AutoSize = True
        Me.ButBuy.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButBuy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButBuy.Image = CType(resources.GetObject("ButBuy.Image"), System.Drawing.Image)
        Me.ButBuy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButBuy.Location = New System.Drawing.Point(510, 4)
        Me.ButBuy.Margin = New System.Windows.Forms.Padding(4)
        Me.ButBuy.Name = "ButBuy"
        Me.ButBuy.Size = New System.Drawing.Size(97, 38)
        Me.ButBuy.TabIndex = 3
        Me.ButBuy.Text = "Купить"
        Me.ButBuy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButBuy, "Купить программу в Интернете")
        Me.ButBuy.UseVisualStyleBackColor = True
        '
        'Button_sync
        '
        Me.Button_sync.AutoSize = True
        Me.Button_sync.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_sync.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_sync.Image = CType(resources.GetObject("Button_sync.Image"), System.Drawing.Image)
        Me.Button_sync.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_sync.Location = New System.Drawing.Point(201, 50)
        Me.Button_sync.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_sync.Name = "Button_sync"
        Me.Button_sync.Size = New System.Drawing.Size(38, 38)
        Me.Button_sync.TabIndex = 3
        Me.Button_sync.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_sync.UseVisualStyleBackColor = True
        Me.Button_sync.Visible = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel2.Controls.Add(Me.subject)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(77, 4)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(724, 41)
        Me.FlowLayoutPanel2.TabIndex = 5
        '
        'subject
        '
        Me.subject.AutoSize = True
        Me.subject.Font = New System.Drawing.Font("Arial Narrow", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.subject.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.subject.Location = New System.Drawing.Point(0, 4)
        Me.subject.Margin = New System.Windows.Forms.Padding(0, 4, 3, 4)
        Me.subject.Name = "subject"
        Me.subject.Size = New System.Drawing.Size(88, 33)
        Me.subject.TabIndex = 0
        Me.subject.Text = "Label1"
        '
        'ButLoadMsAccess
        '
        Me.ButLoadMsAccess.AutoSize = True
        Me.ButLoadMsAccess.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButLoadMsAccess.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButLoadMsAccess.Image = CType(resources.GetObject("ButLoadMsAccess.Image"), System.Drawing.Image)
        Me.ButLoadMsAccess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButLoadMsAccess.Location = New System.Drawing.Point(4, 50)
        Me.ButLoadMsAccess.Margin = New System.Windows.Forms.Padding(4)
        Me.ButLoadMsAccess.Name = "ButLoadMsAccess"
        Me.ButLoadMsAccess.Size = New System.Drawing.Size(189, 38)
        Me.ButLoadMsAccess.TabIndex = 3
        Me.ButLoadMsAccess.Text = "Загрузить MsAccess"
        Me.ButLoadMsAccess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButLoadMsAccess, "Перейти на сайт Microsoft и загрузить бесплатную версию Access")
        Me.ButLoadMsAccess.UseVisualStyleBackColor = True
        '
        'ProgramInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ProgramInfo"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(808, 272)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButProg As System.Windows.Forms.Button
    Friend WithEvents ButBuy As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents ButExe As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents subject As System.Windows.Forms.Label
    Friend WithEvents NumberVersion As System.Windows.Forms.ComboBox
    Friend WithEvents Button_sync As System.Windows.Forms.Button
    Friend WithEvents ButLoadMsAccess As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
