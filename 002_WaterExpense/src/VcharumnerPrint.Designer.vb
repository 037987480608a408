<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VcharumnerPrint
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.WaterUsersID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hasce = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.jrogt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cucmunq = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.WaterExpense = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CaxsGumar = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.vchar = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PartqAmsativ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.partq = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Amsativ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.sprite1
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Font = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButton3.Text = "Ելք Excel"
        Me.ToolStripButton3.ToolTipText = "Ելք Excel"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Sylfaen", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WaterUsersID, Me.Hasce, Me.jrogt, Me.cucmunq, Me.WaterExpense, Me.CaxsGumar, Me.vchar, Me.PartqAmsativ, Me.partq, Me.Amsativ})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Sylfaen", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.Location = New System.Drawing.Point(2, 28)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 20
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(780, 300)
        Me.DataGridView2.TabIndex = 0
        '
        'WaterUsersID
        '
        Me.WaterUsersID.HeaderText = "Համար"
        Me.WaterUsersID.Name = "WaterUsersID"
        Me.WaterUsersID.Width = 50
        '
        'Hasce
        '
        Me.Hasce.HeaderText = "Հասցե"
        Me.Hasce.Name = "Hasce"
        Me.Hasce.Width = 120
        '
        'jrogt
        '
        Me.jrogt.HeaderText = "Բաժանորդ"
        Me.jrogt.Name = "jrogt"
        Me.jrogt.Width = 150
        '
        'cucmunq
        '
        Me.cucmunq.HeaderText = "Ցուցմունք"
        Me.cucmunq.Name = "cucmunq"
        Me.cucmunq.Width = 80
        '
        'WaterExpense
        '
        Me.WaterExpense.HeaderText = "Ծախսը խ/մ․"
        Me.WaterExpense.Name = "WaterExpense"
        Me.WaterExpense.Width = 60
        '
        'CaxsGumar
        '
        Me.CaxsGumar.HeaderText = "Վճարը"
        Me.CaxsGumar.Name = "CaxsGumar"
        Me.CaxsGumar.Width = 55
        '
        'vchar
        '
        Me.vchar.HeaderText = "Վճարումը"
        Me.vchar.Name = "vchar"
        Me.vchar.Width = 60
        '
        'PartqAmsativ
        '
        Me.PartqAmsativ.HeaderText = "Պարտքը առ"
        Me.PartqAmsativ.Name = "PartqAmsativ"
        Me.PartqAmsativ.Width = 70
        '
        'partq
        '
        Me.partq.HeaderText = "Մնացած պարտքը"
        Me.partq.Name = "partq"
        Me.partq.Width = 60
        '
        'Amsativ
        '
        Me.Amsativ.HeaderText = "Վճարման ամսաթիվ"
        Me.Amsativ.Name = "Amsativ"
        Me.Amsativ.Width = 70
        '
        'VcharumnerPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 330)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Sylfaen", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "VcharumnerPrint"
        Me.Text = "Տպելու ցուցակ"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents WaterUsersID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hasce As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents jrogt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cucmunq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WaterExpense As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CaxsGumar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vchar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PartqAmsativ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents partq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amsativ As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
