<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaxsPartqFind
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
        Me.ButtonFilter = New System.Windows.Forms.Button
        Me.ButtonMutq = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButtonOr = New System.Windows.Forms.RadioButton
        Me.RadioButtonAnd = New System.Windows.Forms.RadioButton
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonFilter
        '
        Me.ButtonFilter.Location = New System.Drawing.Point(352, 292)
        Me.ButtonFilter.Name = "ButtonFilter"
        Me.ButtonFilter.Size = New System.Drawing.Size(90, 27)
        Me.ButtonFilter.TabIndex = 7
        Me.ButtonFilter.Text = "Ֆիլտրել"
        Me.ButtonFilter.UseVisualStyleBackColor = True
        '
        'ButtonMutq
        '
        Me.ButtonMutq.Location = New System.Drawing.Point(352, 26)
        Me.ButtonMutq.Name = "ButtonMutq"
        Me.ButtonMutq.Size = New System.Drawing.Size(90, 24)
        Me.ButtonMutq.TabIndex = 4
        Me.ButtonMutq.Text = "Ավելացնել"
        Me.ButtonMutq.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Պայմանները"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(12, 126)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(430, 158)
        Me.ListBox1.TabIndex = 6
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(216, 27)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(130, 22)
        Me.ComboBox2.TabIndex = 2
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(216, 27)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(130, 22)
        Me.DateTimePicker1.TabIndex = 3
        Me.DateTimePicker1.Visible = False
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"=", "<>", ">", "<", ">=", "<=", "LIKE"})
        Me.ComboBox3.Location = New System.Drawing.Point(148, 27)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(62, 22)
        Me.ComboBox3.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 14)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Դաշտը"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(148, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 14)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Պայմանը"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonOr)
        Me.GroupBox1.Controls.Add(Me.RadioButtonAnd)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(170, 44)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Միացնել"
        '
        'RadioButtonOr
        '
        Me.RadioButtonOr.AutoSize = True
        Me.RadioButtonOr.Location = New System.Drawing.Point(84, 18)
        Me.RadioButtonOr.Name = "RadioButtonOr"
        Me.RadioButtonOr.Size = New System.Drawing.Size(45, 18)
        Me.RadioButtonOr.TabIndex = 1
        Me.RadioButtonOr.Text = "Կամ"
        Me.RadioButtonOr.UseVisualStyleBackColor = True
        '
        'RadioButtonAnd
        '
        Me.RadioButtonAnd.AutoSize = True
        Me.RadioButtonAnd.Checked = True
        Me.RadioButtonAnd.Location = New System.Drawing.Point(14, 18)
        Me.RadioButtonAnd.Name = "RadioButtonAnd"
        Me.RadioButtonAnd.Size = New System.Drawing.Size(35, 18)
        Me.RadioButtonAnd.TabIndex = 0
        Me.RadioButtonAnd.TabStop = True
        Me.RadioButtonAnd.Text = "և"
        Me.RadioButtonAnd.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 27)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(130, 22)
        Me.ComboBox1.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(216, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 14)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Արժեքը"
        '
        'CaxsPartqFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 329)
        ' The callers read these by index: 3 the condition list, 4 the value, 5 the date, 6 the
        ' operator, 9 the And/Or group (And at its Controls(1)), 10 the field list.
        Me.Controls.Add(Me.ButtonFilter)
        Me.Controls.Add(Me.ButtonMutq)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label11)
        Me.Font = New System.Drawing.Font("Sylfaen", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "CaxsPartqFind"
        Me.Text = "Ֆիլտրում"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonFilter As System.Windows.Forms.Button
    Friend WithEvents ButtonMutq As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonOr As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAnd As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
