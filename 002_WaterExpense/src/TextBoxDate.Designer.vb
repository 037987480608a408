<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextBoxDate
    Inherits System.Windows.Forms.UserControl

    'UserControl-ը անջատելու մեթոդը կանչում է դիզայներացուցակը մաքրելու համար:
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

    'Անհրաժեշտ է Windows Form Designer-ի համար
    Private components As System.ComponentModel.IContainer

    'Ծանոթ. Հետևյալ ընթացակարգը հարկավոր է Windows Form դիզայների համար
    'Կարող եք փոփոխել այն՝ օգտագործելով Windows Form դիզայները:  
    'Մի՛ փոփոխեք դա տեքստի խմբագրիչի միջոցով:
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextBoxDate))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Sylfaen", 18.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(86, 26)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Tag = resources.GetString("TextBox1.Tag")
        Me.TextBox1.Text = "        "
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBox1)
        Me.Font = New System.Drawing.Font("Sylfaen", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TextBoxDate"
        Me.Size = New System.Drawing.Size(86, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
