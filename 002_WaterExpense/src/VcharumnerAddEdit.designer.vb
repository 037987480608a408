<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VcharumnerAddEdit
    Inherits System.Windows.Forms.Form

    'Form-ը փոխարինում է dispose-ի մեթոդին՝ բաղադրիչների ցուցակը մաքրելու նպատակով:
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

    'Պահանջվում է Windows Form-ի կոնստրուկտորի համար
    Private components As System.ComponentModel.IContainer

    'ՆՇՄԱՆՈՒԹՅՈՒՆ. Ստորև բերված ընթացակարգը ցանկալի է փոփոխվի՝ օգտագործելով Windows Form Designer-ը:  
    'Մի փորձեք փոփոխել ծրագրի կոդի խմբագրիչի միջոցով:
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VcharumnerAddEdit))
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtGumar = New BoxCalculator.CalculatorBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.labPartq = New System.Windows.Forms.TextBox
        Me.labPartqAmis = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.labCaxsDram = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.labCaxsLitr = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.labCucmunq = New System.Windows.Forms.TextBox
        Me.labHasce = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.labHayranun = New System.Windows.Forms.TextBox
        Me.labAzganun = New System.Windows.Forms.TextBox
        Me.labAnun = New System.Windows.Forms.TextBox
        Me.Button1ll = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtHamar = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(234, 11)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(84, 22)
        Me.DateTimePicker1.TabIndex = 71
        Me.DateTimePicker1.Value = New Date(2010, 10, 15, 0, 0, 0, 0)
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(169, 290)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 29)
        Me.Button2.TabIndex = 77
        Me.Button2.Text = "Ելք"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(95, 290)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 29)
        Me.Button1.TabIndex = 76
        Me.Button1.Text = "Ավելացնել"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.txtGumar)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.labPartq)
        Me.GroupBox1.Controls.Add(Me.labPartqAmis)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.labCaxsDram)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.labCaxsLitr)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.labCucmunq)
        Me.GroupBox1.Controls.Add(Me.labHasce)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.labHayranun)
        Me.GroupBox1.Controls.Add(Me.labAzganun)
        Me.GroupBox1.Controls.Add(Me.labAnun)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 246)
        Me.GroupBox1.TabIndex = 75
        Me.GroupBox1.TabStop = False
        '
        'txtGumar
        '
        Me.txtGumar.Font = New System.Drawing.Font("Sylfaen", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGumar.Location = New System.Drawing.Point(148, 190)
        Me.txtGumar.Name = "txtGumar"
        Me.txtGumar.Size = New System.Drawing.Size(84, 24)
        Me.txtGumar.TabIndex = 81
        Me.txtGumar.Value = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(91, 194)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 14)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "Վճարում"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(277, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 14)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "դրամ"
        '
        'labPartq
        '
        Me.labPartq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labPartq.Location = New System.Drawing.Point(207, 149)
        Me.labPartq.Name = "labPartq"
        Me.labPartq.ReadOnly = True
        Me.labPartq.Size = New System.Drawing.Size(67, 22)
        Me.labPartq.TabIndex = 27
        '
        'labPartqAmis
        '
        Me.labPartqAmis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labPartqAmis.Location = New System.Drawing.Point(104, 149)
        Me.labPartqAmis.Name = "labPartqAmis"
        Me.labPartqAmis.ReadOnly = True
        Me.labPartqAmis.Size = New System.Drawing.Size(97, 22)
        Me.labPartqAmis.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 14)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Պարտքը առ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(277, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 14)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "դրամ"
        '
        'labCaxsDram
        '
        Me.labCaxsDram.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labCaxsDram.Location = New System.Drawing.Point(207, 115)
        Me.labCaxsDram.Name = "labCaxsDram"
        Me.labCaxsDram.ReadOnly = True
        Me.labCaxsDram.Size = New System.Drawing.Size(67, 22)
        Me.labCaxsDram.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(174, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 14)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "խ/մ"
        '
        'labCaxsLitr
        '
        Me.labCaxsLitr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labCaxsLitr.Location = New System.Drawing.Point(104, 115)
        Me.labCaxsLitr.Name = "labCaxsLitr"
        Me.labCaxsLitr.ReadOnly = True
        Me.labCaxsLitr.Size = New System.Drawing.Size(67, 22)
        Me.labCaxsLitr.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 14)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Ծախսը"
        '
        'labCucmunq
        '
        Me.labCucmunq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labCucmunq.Location = New System.Drawing.Point(126, 79)
        Me.labCucmunq.Name = "labCucmunq"
        Me.labCucmunq.ReadOnly = True
        Me.labCucmunq.Size = New System.Drawing.Size(190, 22)
        Me.labCucmunq.TabIndex = 19
        '
        'labHasce
        '
        Me.labHasce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labHasce.Location = New System.Drawing.Point(5, 48)
        Me.labHasce.Name = "labHasce"
        Me.labHasce.ReadOnly = True
        Me.labHasce.Size = New System.Drawing.Size(311, 22)
        Me.labHasce.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 14)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Ջրաչափի ցուցմունք"
        '
        'labHayranun
        '
        Me.labHayranun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labHayranun.Location = New System.Drawing.Point(216, 20)
        Me.labHayranun.Name = "labHayranun"
        Me.labHayranun.ReadOnly = True
        Me.labHayranun.Size = New System.Drawing.Size(100, 22)
        Me.labHayranun.TabIndex = 5
        '
        'labAzganun
        '
        Me.labAzganun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labAzganun.Location = New System.Drawing.Point(6, 20)
        Me.labAzganun.Name = "labAzganun"
        Me.labAzganun.ReadOnly = True
        Me.labAzganun.Size = New System.Drawing.Size(100, 22)
        Me.labAzganun.TabIndex = 3
        '
        'labAnun
        '
        Me.labAnun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labAnun.Location = New System.Drawing.Point(111, 20)
        Me.labAnun.Name = "labAnun"
        Me.labAnun.ReadOnly = True
        Me.labAnun.Size = New System.Drawing.Size(100, 22)
        Me.labAnun.TabIndex = 4
        '
        'Button1ll
        '
        Me.Button1ll.Location = New System.Drawing.Point(190, 10)
        Me.Button1ll.Name = "Button1ll"
        Me.Button1ll.Size = New System.Drawing.Size(30, 24)
        Me.Button1ll.TabIndex = 74
        Me.Button1ll.Text = "..."
        Me.Button1ll.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 14)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Բաժանորդի համարը"
        '
        'txtHamar
        '
        Me.txtHamar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHamar.Location = New System.Drawing.Point(140, 11)
        Me.txtHamar.Name = "txtHamar"
        Me.txtHamar.Size = New System.Drawing.Size(50, 22)
        Me.txtHamar.TabIndex = 73
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(73, 222)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox1.Size = New System.Drawing.Size(176, 18)
        Me.CheckBox1.TabIndex = 78
        Me.CheckBox1.Text = "Ավելացնել տպելու ցուցակում"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'VcharumnerAddEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 329)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1ll)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHamar)
        Me.Font = New System.Drawing.Font("Sylfaen", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VcharumnerAddEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Վճարումների գրանցում"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents labPartq As System.Windows.Forms.TextBox
    Friend WithEvents labPartqAmis As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents labCaxsDram As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents labCaxsLitr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labCucmunq As System.Windows.Forms.TextBox
    Friend WithEvents labHasce As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents labHayranun As System.Windows.Forms.TextBox
    Friend WithEvents labAzganun As System.Windows.Forms.TextBox
    Friend WithEvents labAnun As System.Windows.Forms.TextBox
    Friend WithEvents Button1ll As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHamar As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtGumar As BoxCalculator.CalculatorBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
