Namespace RankTracker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmproxy
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                frmmain.Enabled = True
                frmmain.BringToFront()
            End If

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmproxy))
        Me.ProxyOkButton = New System.Windows.Forms.Button()
        Me.ProxyTextBox = New System.Windows.Forms.TextBox()
        Me.InstructionLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ProxyOkButton
        '
        Me.ProxyOkButton.Location = New System.Drawing.Point(100, 227)
        Me.ProxyOkButton.Name = "btnproxyOK"
        Me.ProxyOkButton.Size = New System.Drawing.Size(75, 23)
        Me.ProxyOkButton.TabIndex = 5
        Me.ProxyOkButton.Text = "OK"
        Me.ProxyOkButton.UseVisualStyleBackColor = True
        '
        'ProxyTextBox
        '
        Me.ProxyTextBox.Location = New System.Drawing.Point(20, 45)
        Me.ProxyTextBox.Multiline = True
        Me.ProxyTextBox.Name = "txtproxy"
        Me.ProxyTextBox.Size = New System.Drawing.Size(247, 144)
        Me.ProxyTextBox.TabIndex = 4
        '
        'InstructionLabel
        '
        Me.InstructionLabel.AutoSize = True
        Me.InstructionLabel.Location = New System.Drawing.Point(17, 20)
        Me.InstructionLabel.Name = "Label1"
        Me.InstructionLabel.Size = New System.Drawing.Size(51, 13)
        Me.InstructionLabel.TabIndex = 3
        Me.InstructionLabel.Text = "Proxy List"
        '
        'frmproxy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.ProxyOkButton)
        Me.Controls.Add(Me.ProxyTextBox)
        Me.Controls.Add(Me.InstructionLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmproxy"
        Me.Text = "Proxy"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProxyOkButton As System.Windows.Forms.Button
    Friend WithEvents ProxyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InstructionLabel As System.Windows.Forms.Label
End Class
End Namespace
