<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CopyFolder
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "", ""}, -1)
        Me.ResultGroupBox = New System.Windows.Forms.GroupBox()
        Me.ResultSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.Result = New System.Windows.Forms.ListView()
        Me.File = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Date1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Size1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Status = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ButDelete = New System.Windows.Forms.Button()
        Me.ButStat = New System.Windows.Forms.Button()
        Me.ButCopy = New System.Windows.Forms.Button()
        Me.ButClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Arc1 = New System.Windows.Forms.TextBox()
        Me.ButFolder1 = New System.Windows.Forms.Button()
        Me.ButFolder2 = New System.Windows.Forms.Button()
        Me.Arc2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ResultGroupBox.SuspendLayout()
        CType(Me.ResultSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultSplitContainer.Panel1.SuspendLayout()
        Me.ResultSplitContainer.Panel2.SuspendLayout()
        Me.ResultSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'ResultGroupBox
        '
        Me.ResultGroupBox.Controls.Add(Me.ResultSplitContainer)
        Me.ResultGroupBox.Location = New System.Drawing.Point(11, 66)
        Me.ResultGroupBox.Name = "ResultGroupBox"
        Me.ResultGroupBox.Size = New System.Drawing.Size(552, 373)
        Me.ResultGroupBox.TabIndex = 10
        Me.ResultGroupBox.TabStop = False
        Me.ResultGroupBox.Text = "Результат"
        '
        'ResultSplitContainer
        '
        Me.ResultSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultSplitContainer.Location = New System.Drawing.Point(3, 16)
        Me.ResultSplitContainer.Name = "ResultSplitContainer"
        Me.ResultSplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'ResultSplitContainer.Panel1
        '
        Me.ResultSplitContainer.Panel1.Controls.Add(Me.Result)
        '
        'ResultSplitContainer.Panel2
        '
        Me.ResultSplitContainer.Panel2.Controls.Add(Me.ProgressBar1)
        Me.ResultSplitContainer.Panel2.Controls.Add(Me.ButDelete)
        Me.ResultSplitContainer.Panel2.Controls.Add(Me.ButStat)
        Me.ResultSplitContainer.Panel2.Controls.Add(Me.ButCopy)
        Me.ResultSplitContainer.Panel2.Controls.Add(Me.ButClose)
        Me.ResultSplitContainer.Size = New System.Drawing.Size(546, 354)
        Me.ResultSplitContainer.SplitterDistance = 303
        Me.ResultSplitContainer.SplitterWidth = 1
        Me.ResultSplitContainer.TabIndex = 0
        '
        'Result
        '
        Me.Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.File, Me.Date1, Me.Size1, Me.Status})
        Me.Result.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Result.GridLines = True
        Me.Result.HideSelection = False
        Me.Result.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.Result.Location = New System.Drawing.Point(0, 0)
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(546, 303)
        Me.Result.TabIndex = 0
        Me.Result.UseCompatibleStateImageBehavior = False
        Me.Result.View = System.Windows.Forms.View.Details
        '
        'File
        '
        Me.File.Text = "Файл"
        Me.File.Width = 166
        '
        'Date1
        '
        Me.Date1.Text = "Дата"
        Me.Date1.Width = 130
        '
        'Size1
        '
        Me.Size1.Text = "Размер (кб)"
        Me.Size1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Size1.Width = 75
        '
        'Status
        '
        Me.Status.Text = "Статус"
        Me.Status.Width = 250
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(92, 16)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(212, 20)
        Me.ProgressBar1.TabIndex = 1
        Me.ProgressBar1.Visible = False
        '
        'ButDelete
        '
        Me.ButDelete.ForeColor = System.Drawing.Color.Maroon
        Me.ButDelete.Location = New System.Drawing.Point(8, 11)
        Me.ButDelete.Name = "ButDelete"
        Me.ButDelete.Size = New System.Drawing.Size(77, 28)
        Me.ButDelete.TabIndex = 0
        Me.ButDelete.Text = "Удалить"
        Me.ButDelete.UseVisualStyleBackColor = True
        '
        'ButStat
        '
        Me.ButStat.Location = New System.Drawing.Point(309, 11)
        Me.ButStat.Name = "ButStat"
        Me.ButStat.Size = New System.Drawing.Size(77, 28)
        Me.ButStat.TabIndex = 0
        Me.ButStat.Text = "Состояние"
        Me.ButStat.UseVisualStyleBackColor = True
        '
        'ButCopy
        '
        Me.ButCopy.Location = New System.Drawing.Point(392, 11)
        Me.ButCopy.Name = "ButCopy"
        Me.ButCopy.Size = New System.Drawing.Size(77, 28)
        Me.ButCopy.TabIndex = 0
        Me.ButCopy.Text = "Копировать"
        Me.ButCopy.UseVisualStyleBackColor = True
        '
        'ButClose
        '
        Me.ButClose.Location = New System.Drawing.Point(475, 11)
        Me.ButClose.Name = "ButClose"
        Me.ButClose.Size = New System.Drawing.Size(67, 28)
        Me.ButClose.TabIndex = 0
        Me.ButClose.Text = "Закрыть"
        Me.ButClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Источник:"
        '
        'Arc1
        '
        Me.Arc1.Location = New System.Drawing.Point(91, 13)
        Me.Arc1.Name = "Arc1"
        Me.Arc1.Size = New System.Drawing.Size(431, 20)
        Me.Arc1.TabIndex = 12
        '
        'ButFolder1
        '
        Me.ButFolder1.Location = New System.Drawing.Point(528, 11)
        Me.ButFolder1.Name = "ButFolder1"
        Me.ButFolder1.Size = New System.Drawing.Size(29, 23)
        Me.ButFolder1.TabIndex = 13
        Me.ButFolder1.Text = "..."
        Me.ButFolder1.UseVisualStyleBackColor = True
        '
        'ButFolder2
        '
        Me.ButFolder2.Location = New System.Drawing.Point(528, 37)
        Me.ButFolder2.Name = "ButFolder2"
        Me.ButFolder2.Size = New System.Drawing.Size(29, 23)
        Me.ButFolder2.TabIndex = 16
        Me.ButFolder2.Text = "..."
        Me.ButFolder2.UseVisualStyleBackColor = True
        '
        'Arc2
        '
        Me.Arc2.Location = New System.Drawing.Point(91, 39)
        Me.Arc2.Name = "Arc2"
        Me.Arc2.Size = New System.Drawing.Size(431, 20)
        Me.Arc2.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Назначение:"
        '
        'CopyFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(575, 451)
        Me.Controls.Add(Me.ButFolder2)
        Me.Controls.Add(Me.Arc2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButFolder1)
        Me.Controls.Add(Me.Arc1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ResultGroupBox)
        Me.Name = "CopyFolder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Копирование архива"
        Me.ResultGroupBox.ResumeLayout(False)
        Me.ResultSplitContainer.Panel1.ResumeLayout(False)
        Me.ResultSplitContainer.Panel2.ResumeLayout(False)
        CType(Me.ResultSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultSplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ResultGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents ResultSplitContainer As System.Windows.Forms.SplitContainer
    Private WithEvents Result As System.Windows.Forms.ListView
    Private WithEvents File As System.Windows.Forms.ColumnHeader
    Private WithEvents Date1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Private WithEvents ButDelete As System.Windows.Forms.Button
    Private WithEvents ButCopy As System.Windows.Forms.Button
    Private WithEvents ButClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Arc1 As System.Windows.Forms.TextBox
    Friend WithEvents ButFolder1 As System.Windows.Forms.Button
    Friend WithEvents ButFolder2 As System.Windows.Forms.Button
    Friend WithEvents Arc2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Status As System.Windows.Forms.ColumnHeader
    Friend WithEvents Size1 As System.Windows.Forms.ColumnHeader
    Private WithEvents ButStat As System.Windows.Forms.Button
End Class
