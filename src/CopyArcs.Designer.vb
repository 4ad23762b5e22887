<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CopyArcs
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Arc1 = New System.Windows.Forms.ComboBox()
        Me.ProgramMainArcsBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.MyPrograms = New MyPrograms()
        Me.ButStat = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButExit = New System.Windows.Forms.Button()
        Me.ButCopyOne = New System.Windows.Forms.Button()
        Me.ButCopyArcs = New System.Windows.Forms.Button()
        Me.ProgramMainArcsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.groupBox = New System.Windows.Forms.GroupBox()
        Me.ArcFiles3 = New sync.sqlservers.ArcFiles()
        Me.ProgramMainArcsTableAdapter = New MyProgramsTableAdapters.ProgramMainArcsTableAdapter()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ProgramMainArcsBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyPrograms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramMainArcsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(303, 31)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Главный архив файлов"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Arc1)
        Me.GroupBox1.Controls.Add(Me.ButStat)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ButExit)
        Me.GroupBox1.Controls.Add(Me.ButCopyOne)
        Me.GroupBox1.Controls.Add(Me.ButCopyArcs)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(842, 86)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'Arc1
        '
        Me.Arc1.DataSource = Me.ProgramMainArcsBindingSource1
        Me.Arc1.DisplayMember = "FolderArc"
        Me.Arc1.FormattingEnabled = True
        Me.Arc1.Location = New System.Drawing.Point(10, 50)
        Me.Arc1.Name = "Arc1"
        Me.Arc1.Size = New System.Drawing.Size(299, 21)
        Me.Arc1.TabIndex = 9
        Me.Arc1.ValueMember = "ArcID"
        '
        'ProgramMainArcsBindingSource1
        '
        Me.ProgramMainArcsBindingSource1.DataMember = "ProgramMainArcs"
        Me.ProgramMainArcsBindingSource1.DataSource = Me.MyPrograms
        '
        'MyPrograms
        '
        Me.MyPrograms.DataSetName = "MyPrograms"
        Me.MyPrograms.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ButStat
        '
        Me.ButStat.Location = New System.Drawing.Point(323, 13)
        Me.ButStat.Name = "ButStat"
        Me.ButStat.Size = New System.Drawing.Size(98, 37)
        Me.ButStat.TabIndex = 7
        Me.ButStat.Text = "Состояние архивов"
        Me.ButStat.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label2.Location = New System.Drawing.Point(323, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(299, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Для обновления одного архива нажмите на него дважды"
        '
        'ButExit
        '
        Me.ButExit.Location = New System.Drawing.Point(728, 26)
        Me.ButExit.Name = "ButExit"
        Me.ButExit.Size = New System.Drawing.Size(106, 37)
        Me.ButExit.TabIndex = 5
        Me.ButExit.Text = "ВЫХОД"
        Me.ButExit.UseVisualStyleBackColor = True
        '
        'ButCopyOne
        '
        Me.ButCopyOne.Location = New System.Drawing.Point(529, 13)
        Me.ButCopyOne.Name = "ButCopyOne"
        Me.ButCopyOne.Size = New System.Drawing.Size(93, 37)
        Me.ButCopyOne.TabIndex = 5
        Me.ButCopyOne.Text = "Разовая синхронизация"
        Me.ButCopyOne.UseVisualStyleBackColor = True
        '
        'ButCopyArcs
        '
        Me.ButCopyArcs.Location = New System.Drawing.Point(427, 13)
        Me.ButCopyArcs.Name = "ButCopyArcs"
        Me.ButCopyArcs.Size = New System.Drawing.Size(96, 37)
        Me.ButCopyArcs.TabIndex = 5
        Me.ButCopyArcs.Text = "ПОЛНАЯ синхронизация"
        Me.ButCopyArcs.UseVisualStyleBackColor = True
        '
        'ProgramMainArcsBindingSource
        '
        Me.ProgramMainArcsBindingSource.DataMember = "ProgramMainArcs"
        Me.ProgramMainArcsBindingSource.DataSource = Me.MyPrograms
        '
        'groupBox
        '
        Me.groupBox.Controls.Add(Me.ArcFiles3)
        Me.groupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupBox.Location = New System.Drawing.Point(5, 91)
        Me.groupBox.Name = "groupBox"
        Me.groupBox.Size = New System.Drawing.Size(842, 416)
        Me.groupBox.TabIndex = 5
        Me.groupBox.TabStop = False
        Me.groupBox.Text = "Список архивов (Назначение)"
        '
        'ArcFiles3
        '
        Me.ArcFiles3.AutoSize = True
        Me.ArcFiles3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ArcFiles3.Location = New System.Drawing.Point(3, 16)
        Me.ArcFiles3.Name = "ArcFiles3"
        Me.ArcFiles3.Size = New System.Drawing.Size(836, 397)
        Me.ArcFiles3.TabIndex = 0
        '
        'ProgramMainArcsTableAdapter
        '
        Me.ProgramMainArcsTableAdapter.ClearBeforeFill = True
        '
        'CopyArcs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 512)
        Me.Controls.Add(Me.groupBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "CopyArcs"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Копирование архивов"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ProgramMainArcsBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyPrograms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramMainArcsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox.ResumeLayout(False)
        Me.groupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents groupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ButCopyArcs As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButExit As System.Windows.Forms.Button
    Friend WithEvents ButCopyOne As System.Windows.Forms.Button
    Friend WithEvents ButStat As System.Windows.Forms.Button
    Friend WithEvents MyPrograms As MyPrograms
    Friend WithEvents ProgramMainArcsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ProgramMainArcsTableAdapter As MyProgramsTableAdapters.ProgramMainArcsTableAdapter
    Friend WithEvents ArcFiles3 As sync.sqlservers.ArcFiles
    Friend WithEvents Arc1 As System.Windows.Forms.ComboBox
    Friend WithEvents ProgramMainArcsBindingSource1 As System.Windows.Forms.BindingSource

End Class
