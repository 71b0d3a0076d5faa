Namespace App.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.PicIco = New System.Windows.Forms.PictureBox
        Me.LabVersion = New System.Windows.Forms.Label
        Me.ButOK = New System.Windows.Forms.Button
        Me.LabMessage = New System.Windows.Forms.Label
        Me.LabWeb = New System.Windows.Forms.Label
        Me.LabMail = New System.Windows.Forms.Label
        Me.LabProduct = New System.Windows.Forms.Label
        CType(Me.PicIco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicIco
        '
        Me.PicIco.Image = CType(resources.GetObject(Strings.DecodeBase64Text("UABpAGMASQBjAG8ALgBJAG0AYQBnAGUA")), System.Drawing.Image)
        Me.PicIco.Location = New System.Drawing.Point(12, 9)
        Me.PicIco.Name = Strings.DecodeBase64Text("")
        Me.PicIco.Size = New System.Drawing.Size(32, 32)
        Me.PicIco.TabIndex = 0
        Me.PicIco.TabStop = False
        '
        'LabVersion
        '
        Me.LabVersion.AutoSize = True
        Me.LabVersion.Font = New System.Drawing.Font(Strings.DecodeBase64Text("TQBpAGMAcgBvAHMAbwBmAHQAIABTAGEAbgBzACAAUwBlAHIAaQBmAA=="), 8.25!)
        Me.LabVersion.Location = New System.Drawing.Point(51, 74)
        Me.LabVersion.Name = Strings.DecodeBase64Text("")
        Me.LabVersion.Size = New System.Drawing.Size(116, 13)
        Me.LabVersion.TabIndex = 2
        Me.LabVersion.Text = Strings.DecodeBase64Text("VAByAGkAYQBsACAAZQB2AGEAbAB1AGEAdABpAG8AbgAgAHYAZQByAHMAaQBvAG4A")
        '
        'ButOK
        '
        Me.ButOK.Location = New System.Drawing.Point(206, 126)
        Me.ButOK.Name = Strings.DecodeBase64Text("")
        Me.ButOK.Size = New System.Drawing.Size(96, 24)
        Me.ButOK.TabIndex = 0
        Me.ButOK.Text = Strings.DecodeBase64Text("TwBLAA==")
        Me.ButOK.UseVisualStyleBackColor = True
        '
        'LabMessage
        '
        Me.LabMessage.AutoSize = True
        Me.LabMessage.Font = New System.Drawing.Font(Strings.DecodeBase64Text("TQBpAGMAcgBvAHMAbwBmAHQAIABTAGEAbgBzACAAUwBlAHIAaQBmAA=="), 8.25!)
        Me.LabMessage.Location = New System.Drawing.Point(51, 93)
        Me.LabMessage.Name = Strings.DecodeBase64Text("")
        Me.LabMessage.Size = New System.Drawing.Size(170, 13)
        Me.LabMessage.TabIndex = 4
        Me.LabMessage.Text = Strings.DecodeBase64Text("VAByAGkAYQBsACAAcABlAHIAaQBvAGQAIAB3AGkAbABsACAAZQB4AHAAaQByAGUAIABpAG4AIAAlACUAJQAgAGQAYQB5AHMA")
        '
        'LabWeb
        '
        Me.LabWeb.AutoSize = True
        Me.LabWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabWeb.Font = New System.Drawing.Font(Strings.DecodeBase64Text("TQBpAGMAcgBvAHMAbwBmAHQAIABTAGEAbgBzACAAUwBlAHIAaQBmAA=="), 8.25!, System.Drawing.FontStyle.Underline)
        Me.LabWeb.ForeColor = System.Drawing.Color.Blue
        Me.LabWeb.Location = New System.Drawing.Point(51, 32)
        Me.LabWeb.Name = Strings.DecodeBase64Text("")
        Me.LabWeb.Size = New System.Drawing.Size(169, 13)
        Me.LabWeb.TabIndex = 6
        Me.LabWeb.Text = Strings.DecodeBase64Text("")
        '
        'LabMail
        '
        Me.LabMail.AutoSize = True
        Me.LabMail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabMail.Font = New System.Drawing.Font(Strings.DecodeBase64Text("TQBpAGMAcgBvAHMAbwBmAHQAIABTAGEAbgBzACAAUwBlAHIAaQBmAA=="), 8.25!, System.Drawing.FontStyle.Underline)
        Me.LabMail.ForeColor = System.Drawing.Color.Blue
        Me.LabMail.Location = New System.Drawing.Point(51, 53)
        Me.LabMail.Name = Strings.DecodeBase64Text("")
        Me.LabMail.Size = New System.Drawing.Size(115, 13)
        Me.LabMail.TabIndex = 7
        Me.LabMail.Text = Strings.DecodeBase64Text("TQBhAGkAbAA6ACAAaQBuAGYAbwBAAHMAbwBmAHQALQBnAHIAbwB1AHAALgBpAHQA")
        '
        'LabProduct
        '
        Me.LabProduct.AutoSize = True
        Me.LabProduct.Font = New System.Drawing.Font(Strings.DecodeBase64Text("TQBpAGMAcgBvAHMAbwBmAHQAIABTAGEAbgBzACAAUwBlAHIAaQBmAA=="), 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabProduct.Location = New System.Drawing.Point(51, 9)
        Me.LabProduct.Name = Strings.DecodeBase64Text("TABhAGIAUAByAG8AZAB1AGMAdAA=")
        Me.LabProduct.Size = New System.Drawing.Size(251, 13)
        Me.LabProduct.TabIndex = 1
        Me.LabProduct.Text = Strings.DecodeBase64Text("UwBvAGYAdABnAHIAbwB1AHAAIAAuAE4AZQB0ACAAUwB1AGIAYwBsAGEAcwBzACAAYQBuAGQAIABIAG8AbwBrACAATwBiAGoAZQBjAHQAcwA=")
        '
        'AboutForm
        '
        Me.AcceptButton = Me.ButOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 160)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabMail)
        Me.Controls.Add(Me.LabWeb)
        Me.Controls.Add(Me.LabMessage)
        Me.Controls.Add(Me.ButOK)
        Me.Controls.Add(Me.LabVersion)
        Me.Controls.Add(Me.LabProduct)
        Me.Controls.Add(Me.PicIco)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Strings.DecodeBase64Text("ZgByAG0AQQBiAG8AdQB0AA==")
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Strings.DecodeBase64Text("UwBvAGYAdABnAHIAbwB1AHAAIAAuAE4AZQB0ACAAUwB1AGIAYwBsAGEAcwBzACAAYQBuAGQAIABIAG8AbwBrACAATwBiAGoAZQBjAHQAcwA=")
        Me.TopMost = True
        CType(Me.PicIco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicIco As System.Windows.Forms.PictureBox
    Friend WithEvents LabVersion As System.Windows.Forms.Label
    Friend WithEvents ButOK As System.Windows.Forms.Button
    Friend WithEvents LabMessage As System.Windows.Forms.Label
    Friend WithEvents LabWeb As System.Windows.Forms.Label
    Friend WithEvents LabMail As System.Windows.Forms.Label
    Friend WithEvents LabProduct As System.Windows.Forms.Label
End Class
End Namespace
