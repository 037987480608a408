<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsersAddEdit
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAzganun = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAnun = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtHayranun = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbHasce = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBnakaran = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtHeraxos = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPaymanagir = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Pointer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 22)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Ազգանուն"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAzganun
        '
        Me.txtAzganun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAzganun.Location = New System.Drawing.Point(136, 12)
        Me.txtAzganun.Name = "txtAzganun"
        Me.txtAzganun.Size = New System.Drawing.Size(220, 22)
        Me.txtAzganun.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 22)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Անուն"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnun
        '
        Me.txtAnun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnun.Location = New System.Drawing.Point(136, 40)
        Me.txtAnun.Name = "txtAnun"
        Me.txtAnun.Size = New System.Drawing.Size(220, 22)
        Me.txtAnun.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 22)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Հայրանուն"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHayranun
        '
        Me.txtHayranun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHayranun.Location = New System.Drawing.Point(136, 68)
        Me.txtHayranun.Name = "txtHayranun"
        Me.txtHayranun.Size = New System.Drawing.Size(220, 22)
        Me.txtHayranun.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 22)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Հասցե"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbHasce
        '
        Me.cmbHasce.FormattingEnabled = True
        Me.cmbHasce.Location = New System.Drawing.Point(136, 96)
        Me.cmbHasce.Name = "cmbHasce"
        Me.cmbHasce.Size = New System.Drawing.Size(220, 22)
        Me.cmbHasce.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 22)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Բնակարան"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBnakaran
        '
        Me.txtBnakaran.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBnakaran.Location = New System.Drawing.Point(136, 124)
        Me.txtBnakaran.Name = "txtBnakaran"
        Me.txtBnakaran.Size = New System.Drawing.Size(84, 22)
        Me.txtBnakaran.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 22)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Գրանցման ամսաթիվ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(136, 152)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(84, 22)
        Me.DateTimePicker1.TabIndex = 5
        Me.DateTimePicker1.Value = New Date(2010, 10, 15, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(0, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 22)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Հեռախոս"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHeraxos
        '
        Me.txtHeraxos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeraxos.Location = New System.Drawing.Point(136, 180)
        Me.txtHeraxos.Name = "txtHeraxos"
        Me.txtHeraxos.Size = New System.Drawing.Size(220, 22)
        Me.txtHeraxos.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(0, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 22)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Պայմանագրի համար"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPaymanagir
        '
        Me.txtPaymanagir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaymanagir.Location = New System.Drawing.Point(136, 208)
        Me.txtPaymanagir.Name = "txtPaymanagir"
        Me.txtPaymanagir.Size = New System.Drawing.Size(220, 22)
        Me.txtPaymanagir.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 238)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 150)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ջրաչափեր"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Code, Me.Pointer})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 18)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 22
        Me.DataGridView1.Size = New System.Drawing.Size(352, 129)
        Me.DataGridView1.TabIndex = 0
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'Code
        '
        Me.Code.HeaderText = "Ջրաչափի կոդը"
        Me.Code.Name = "Code"
        Me.Code.Width = 150
        '
        'Pointer
        '
        Me.Pointer.HeaderText = "Սկզբնական ցուցիչը"
        Me.Pointer.Name = "Pointer"
        Me.Pointer.Width = 150
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(188, 396)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 29)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Ելք"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(114, 396)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 29)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Ավելացնել"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'UsersAddEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 436)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtPaymanagir)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtHeraxos)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtBnakaran)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbHasce)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtHayranun)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAnun)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAzganun)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Sylfaen", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UsersAddEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Բաժանորդի խմբագրում"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAzganun As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAnun As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHayranun As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHasce As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBnakaran As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtHeraxos As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPaymanagir As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pointer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
