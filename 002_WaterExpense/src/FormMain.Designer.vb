<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHamaynqInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArxiv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuElq = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSakagin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOgnutyun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuAmisHashiv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVcharum = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCaxser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVcharumner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPartq = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSakagin, Me.mnuOgnutyun})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(824, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHamaynqInfo, Me.mnuArxiv, Me.mnuPassword, Me.ToolStripSeparator1, Me.mnuElq})
        Me.mnuFile.Font = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(44, 20)
        Me.mnuFile.Text = "Ֆայլ"
        '
        'mnuHamaynqInfo
        '
        Me.mnuHamaynqInfo.Image = CType(resources.GetObject("mnuHamaynqInfo.Image"), System.Drawing.Image)
        Me.mnuHamaynqInfo.Name = "mnuHamaynqInfo"
        Me.mnuHamaynqInfo.Size = New System.Drawing.Size(201, 22)
        Me.mnuHamaynqInfo.Text = "Համայնքի անվանումը"
        Me.mnuHamaynqInfo.Visible = False
        '
        'mnuArxiv
        '
        Me.mnuArxiv.Image = CType(resources.GetObject("mnuArxiv.Image"), System.Drawing.Image)
        Me.mnuArxiv.Name = "mnuArxiv"
        Me.mnuArxiv.Size = New System.Drawing.Size(201, 22)
        Me.mnuArxiv.Text = "Տվյալների արխիվացում"
        '
        'mnuPassword
        '
        Me.mnuPassword.Image = CType(resources.GetObject("mnuPassword.Image"), System.Drawing.Image)
        Me.mnuPassword.Name = "mnuPassword"
        Me.mnuPassword.Size = New System.Drawing.Size(201, 22)
        Me.mnuPassword.Text = "Ծածկագիր"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        'mnuElq
        '
        Me.mnuElq.Image = CType(resources.GetObject("mnuElq.Image"), System.Drawing.Image)
        Me.mnuElq.Name = "mnuElq"
        Me.mnuElq.Size = New System.Drawing.Size(201, 22)
        Me.mnuElq.Text = "Ելք"
        '
        'mnuSakagin
        '
        Me.mnuSakagin.Font = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSakagin.Name = "mnuSakagin"
        Me.mnuSakagin.Size = New System.Drawing.Size(76, 20)
        Me.mnuSakagin.Text = "Սակագներ"
        '
        'mnuOgnutyun
        '
        Me.mnuOgnutyun.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout, Me.mnuHelp})
        Me.mnuOgnutyun.Font = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOgnutyun.Name = "mnuOgnutyun"
        Me.mnuOgnutyun.Size = New System.Drawing.Size(80, 20)
        Me.mnuOgnutyun.Text = "Օգնություն"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = CType(resources.GetObject("mnuAbout.Image"), System.Drawing.Image)
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(155, 22)
        Me.mnuAbout.Text = "Ծրագրի մասին"
        '
        'mnuHelp
        '
        Me.mnuHelp.Image = CType(resources.GetObject("mnuHelp.Image"), System.Drawing.Image)
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(155, 22)
        Me.mnuHelp.Text = "Օգնություն"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.sprite1
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSplitButton1, Me.ToolStripButton4, Me.ToolStripSplitButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(824, 55)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Font = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 52)
        Me.ToolStripButton1.Text = "ԲԱԺԱՆՈՐԴՆԵՐ"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ToolStripSplitButton1.Font = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(64, 52)
        Me.ToolStripSplitButton1.Text = "Ջրաչափի ցուցմունք / Պարտք"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItem1.Text = "Ջչաչափի ցուցմունք"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItem2.Text = "Ջրի ծախս / Պարտք"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Font = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 52)
        Me.ToolStripButton4.Text = "Վճարումներ"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAmisHashiv, Me.mnuVcharum, Me.mnuCaxser, Me.mnuVcharumner, Me.mnuPartq})
        Me.ToolStripSplitButton2.Font = New System.Drawing.Font("Sylfaen", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripSplitButton2.Image = CType(resources.GetObject("ToolStripSplitButton2.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(64, 52)
        Me.ToolStripSplitButton2.Text = "Հաշվետվություններ"
        '
        'mnuAmisHashiv
        '
        Me.mnuAmisHashiv.Image = CType(resources.GetObject("mnuAmisHashiv.Image"), System.Drawing.Image)
        Me.mnuAmisHashiv.Name = "mnuAmisHashiv"
        Me.mnuAmisHashiv.Size = New System.Drawing.Size(227, 22)
        Me.mnuAmisHashiv.Text = "Ամսվա հաշիվների ցուցակ"
        '
        'mnuVcharum
        '
        Me.mnuVcharum.Image = CType(resources.GetObject("mnuVcharum.Image"), System.Drawing.Image)
        Me.mnuVcharum.Name = "mnuVcharum"
        Me.mnuVcharum.Size = New System.Drawing.Size(227, 22)
        Me.mnuVcharum.Text = "Ամսվա վճարումների ցուցակ"
        '
        'mnuCaxser
        '
        Me.mnuCaxser.Image = CType(resources.GetObject("mnuCaxser.Image"), System.Drawing.Image)
        Me.mnuCaxser.Name = "mnuCaxser"
        Me.mnuCaxser.Size = New System.Drawing.Size(227, 22)
        Me.mnuCaxser.Text = "Ջրի ծախսեր"
        '
        'mnuVcharumner
        '
        Me.mnuVcharumner.Image = CType(resources.GetObject("mnuVcharumner.Image"), System.Drawing.Image)
        Me.mnuVcharumner.Name = "mnuVcharumner"
        Me.mnuVcharumner.Size = New System.Drawing.Size(227, 22)
        Me.mnuVcharumner.Text = "Վճարումներ"
        '
        'mnuPartq
        '
        Me.mnuPartq.Image = CType(resources.GetObject("mnuPartq.Image"), System.Drawing.Image)
        Me.mnuPartq.Name = "mnuPartq"
        Me.mnuPartq.Size = New System.Drawing.Size(227, 22)
        Me.mnuPartq.Text = "Պարտք / Գերավճար"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(824, 453)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Sylfaen", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormMain"
        Me.Text = "ՋՈՒՐ"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuElq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSakagin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOgnutyun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton2 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuVcharum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHamaynqInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArxiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCaxser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVcharumner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPartq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAmisHashiv As System.Windows.Forms.ToolStripMenuItem


End Class
