<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindUser
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    'ՆՇԵՔ` Jrogtagorcox.HarcumFindClick-ը կարդում է դաշտերը Controls-ի համարներով.
    'Controls.Add-երի հերթականությունը չփոխել:
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtID = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.ButtonFilter = New System.Windows.Forms.Button
        Me.cmbHasce = New System.Windows.Forms.ComboBox
        Me.txtBnakaran = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtHayranun = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAzganun = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAnun = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtID
        '
        Me.txtID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtID.Location = New System.Drawing.Point(90, 152)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(84, 22)
        Me.txtID.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(47, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 14)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Համար"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 52)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Գրանցման ամսաթիվ (սկսած - մինչև)"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CalendarFont = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.CustomFormat = " "
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(183, 20)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 22)
        Me.DateTimePicker2.TabIndex = 1
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.CustomFormat = " "
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(83, 20)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 22)
        Me.DateTimePicker1.TabIndex = 0
        '
        'ButtonFilter
        '
        Me.ButtonFilter.Location = New System.Drawing.Point(118, 240)
        Me.ButtonFilter.Name = "ButtonFilter"
        Me.ButtonFilter.Size = New System.Drawing.Size(80, 29)
        Me.ButtonFilter.TabIndex = 7
        Me.ButtonFilter.Text = "Ֆիլտրել"
        Me.ButtonFilter.UseVisualStyleBackColor = True
        '
        'cmbHasce
        '
        Me.cmbHasce.FormattingEnabled = True
        Me.cmbHasce.Location = New System.Drawing.Point(90, 96)
        Me.cmbHasce.Name = "cmbHasce"
        Me.cmbHasce.Size = New System.Drawing.Size(210, 22)
        Me.cmbHasce.TabIndex = 3
        '
        'txtBnakaran
        '
        Me.txtBnakaran.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBnakaran.Location = New System.Drawing.Point(90, 124)
        Me.txtBnakaran.Name = "txtBnakaran"
        Me.txtBnakaran.Size = New System.Drawing.Size(84, 22)
        Me.txtBnakaran.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(47, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 14)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Հասցե"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 14)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Բնակարան"
        '
        'txtHayranun
        '
        Me.txtHayranun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHayranun.Location = New System.Drawing.Point(90, 68)
        Me.txtHayranun.Name = "txtHayranun"
        Me.txtHayranun.Size = New System.Drawing.Size(210, 22)
        Me.txtHayranun.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 14)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Հայրանուն"
        '
        'txtAzganun
        '
        Me.txtAzganun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAzganun.Location = New System.Drawing.Point(90, 12)
        Me.txtAzganun.Name = "txtAzganun"
        Me.txtAzganun.Size = New System.Drawing.Size(210, 22)
        Me.txtAzganun.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 14)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Ազգանուն"
        '
        'txtAnun
        '
        Me.txtAnun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnun.Location = New System.Drawing.Point(90, 40)
        Me.txtAnun.Name = "txtAnun"
        Me.txtAnun.Size = New System.Drawing.Size(210, 22)
        Me.txtAnun.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(46, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 14)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Անուն"
        '
        'FindUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 278)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonFilter)
        Me.Controls.Add(Me.cmbHasce)
        Me.Controls.Add(Me.txtBnakaran)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtHayranun)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAzganun)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAnun)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Sylfaen", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FindUser"
        Me.Text = "Բաժանորդների ֆիլտրում"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ButtonFilter As System.Windows.Forms.Button
    Friend WithEvents cmbHasce As System.Windows.Forms.ComboBox
    Friend WithEvents txtBnakaran As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHayranun As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAzganun As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAnun As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
