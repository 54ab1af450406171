Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If btnsave.Enabled = True Then
            Dim result As DialogResult
            result = MessageBox.Show("Do you want to save changes to the profile?", "Profile not saved!", MessageBoxButtons.YesNoCancel)
            ' The window closes whatever is answered, so Cancel lets it go unsaved as No does.
            If result = DialogResult.Cancel Or result = DialogResult.No Then
                Try
                    If disposing AndAlso components IsNot Nothing Then
                        components.Dispose()
                    End If
                Finally
                    MyBase.Dispose(disposing)
                End Try
            ElseIf result = DialogResult.Yes Then
                btnsave_Click(New Object, New System.EventArgs)
                Try
                    If disposing AndAlso components IsNot Nothing Then
                        components.Dispose()
                    End If
                Finally
                    MyBase.Dispose(disposing)
                End Try
            End If
        Else
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End If

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbprofile = New System.Windows.Forms.ComboBox()
        Me.btncreate = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Keyword = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoogleCur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GooglePrev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoogleTop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BingCur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BingPrev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BingTop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YahooCur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YahooPrev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YahooTop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnstartcheck = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtmax = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtmin = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkhumanemulation = New System.Windows.Forms.CheckBox()
        Me.btnproxy = New System.Windows.Forms.Button()
        Me.tmrsearches = New System.Windows.Forms.Timer(Me.components)
        Me.btndeleteprofile = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.btneditprofile = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(97, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Profile:"
        '
        'cbprofile
        '
        Me.cbprofile.FormattingEnabled = True
        Me.cbprofile.Location = New System.Drawing.Point(151, 28)
        Me.cbprofile.Name = "cbprofile"
        Me.cbprofile.Size = New System.Drawing.Size(152, 21)
        Me.cbprofile.TabIndex = 22
        '
        'btncreate
        '
        Me.btncreate.Location = New System.Drawing.Point(325, 29)
        Me.btncreate.Name = "btncreate"
        Me.btncreate.Size = New System.Drawing.Size(75, 33)
        Me.btncreate.TabIndex = 23
        Me.btncreate.Text = "Create"
        Me.btncreate.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Enabled = False
        Me.btnsave.Location = New System.Drawing.Point(278, 118)
        Me.btnsave.Name = "btnsaveprofile"
        Me.btnsave.Size = New System.Drawing.Size(75, 33)
        Me.btnsave.TabIndex = 24
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Keyword, Me.GoogleCur, Me.GooglePrev, Me.GoogleTop, Me.BingCur, Me.BingPrev, Me.BingTop, Me.YahooCur, Me.YahooPrev, Me.YahooTop})
        Me.DataGridView1.Location = New System.Drawing.Point(16, 181)
        Me.DataGridView1.Name = "Dataview2"
        Me.DataGridView1.Size = New System.Drawing.Size(596, 337)
        Me.DataGridView1.TabIndex = 25
        '
        'Keyword
        '
        Me.Keyword.HeaderText = "Keyword"
        Me.Keyword.Name = "Keyword"
        '
        'GoogleCur
        '
        Me.GoogleCur.HeaderText = "Current"
        Me.GoogleCur.Name = "GoogleCur"
        Me.GoogleCur.Width = 50
        '
        'GooglePrev
        '
        Me.GooglePrev.HeaderText = "Prev."
        Me.GooglePrev.Name = "GooglePrev"
        Me.GooglePrev.Width = 50
        '
        'GoogleTop
        '
        Me.GoogleTop.HeaderText = "Top"
        Me.GoogleTop.Name = "GoogleTop"
        Me.GoogleTop.Width = 50
        '
        'BingCur
        '
        Me.BingCur.HeaderText = "Current"
        Me.BingCur.Name = "BingCur"
        Me.BingCur.Width = 50
        '
        'BingPrev
        '
        Me.BingPrev.HeaderText = "Prev."
        Me.BingPrev.Name = "BingPrev"
        Me.BingPrev.Width = 50
        '
        'BingTop
        '
        Me.BingTop.HeaderText = "Top"
        Me.BingTop.Name = "BingTop"
        Me.BingTop.Width = 50
        '
        'YahooCur
        '
        Me.YahooCur.HeaderText = "Current"
        Me.YahooCur.Name = "YahooCur"
        Me.YahooCur.Width = 50
        '
        'YahooPrev
        '
        Me.YahooPrev.HeaderText = "Prev."
        Me.YahooPrev.Name = "YahooPrev"
        Me.YahooPrev.Width = 50
        '
        'YahooTop
        '
        Me.YahooTop.HeaderText = "Top"
        Me.YahooTop.Name = "YahooTop"
        Me.YahooTop.Width = 50
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 220)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(216, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Google"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(368, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Yahoo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(512, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Bing"
        '
        'btnstartcheck
        '
        Me.btnstartcheck.Location = New System.Drawing.Point(197, 118)
        Me.btnstartcheck.Name = "btnstartcheck"
        Me.btnstartcheck.Size = New System.Drawing.Size(75, 34)
        Me.btnstartcheck.TabIndex = 30
        Me.btnstartcheck.Text = "Start"
        Me.btnstartcheck.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(499, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "seconds."
        '
        'txtmax
        '
        Me.txtmax.Location = New System.Drawing.Point(462, 83)
        Me.txtmax.Name = "txtmax"
        Me.txtmax.Size = New System.Drawing.Size(24, 20)
        Me.txtmax.TabIndex = 35
        Me.txtmax.Text = "40"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(337, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Maximum Time Delay ="
        '
        'txtmin
        '
        Me.txtmin.Location = New System.Drawing.Point(310, 83)
        Me.txtmin.Name = "txtmin"
        Me.txtmin.Size = New System.Drawing.Size(21, 20)
        Me.txtmin.TabIndex = 33
        Me.txtmin.Text = "10"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(234, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Minimum Time"
        '
        'chkhumanemulation
        '
        Me.chkhumanemulation.AutoSize = True
        Me.chkhumanemulation.Location = New System.Drawing.Point(117, 85)
        Me.chkhumanemulation.Name = "chkhumanemulation"
        Me.chkhumanemulation.Size = New System.Drawing.Size(111, 17)
        Me.chkhumanemulation.TabIndex = 37
        Me.chkhumanemulation.Text = "Human Emulation"
        Me.chkhumanemulation.UseVisualStyleBackColor = True
        '
        'btnproxy
        '
        Me.btnproxy.Location = New System.Drawing.Point(359, 117)
        Me.btnproxy.Name = "btnproxy"
        Me.btnproxy.Size = New System.Drawing.Size(75, 34)
        Me.btnproxy.TabIndex = 38
        Me.btnproxy.Text = "Proxies"
        Me.btnproxy.UseVisualStyleBackColor = True
        '
        'btndeleteprofile
        '
        Me.btndeleteprofile.Location = New System.Drawing.Point(487, 30)
        Me.btndeleteprofile.Name = "btndeleteprofile"
        Me.btndeleteprofile.Size = New System.Drawing.Size(75, 34)
        Me.btndeleteprofile.TabIndex = 39
        Me.btndeleteprofile.Text = "Delete"
        Me.btndeleteprofile.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 508)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1086, 22)
        Me.StatusStrip1.TabIndex = 40
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(631, 4)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(455, 495)
        Me.WebBrowser1.TabIndex = 41
        Me.WebBrowser1.Url = New System.Uri("about:blank", System.UriKind.Absolute)
        '
        'btneditprofile
        '
        Me.btneditprofile.Location = New System.Drawing.Point(406, 30)
        Me.btneditprofile.Name = "btneditprofile"
        Me.btneditprofile.Size = New System.Drawing.Size(75, 33)
        Me.btneditprofile.TabIndex = 42
        Me.btneditprofile.Text = "Edit"
        Me.btneditprofile.UseVisualStyleBackColor = True
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1086, 530)
        Me.Controls.Add(Me.btneditprofile)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btndeleteprofile)
        Me.Controls.Add(Me.btnproxy)
        Me.Controls.Add(Me.chkhumanemulation)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtmax)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtmin)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnstartcheck)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btncreate)
        Me.Controls.Add(Me.cbprofile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmmain"
        Me.Text = "Rank Tracker"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbprofile As System.Windows.Forms.ComboBox
    Friend WithEvents btncreate As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnstartcheck As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtmax As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtmin As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkhumanemulation As System.Windows.Forms.CheckBox
    Friend WithEvents btnproxy As System.Windows.Forms.Button
    Friend WithEvents tmrsearches As System.Windows.Forms.Timer
    Friend WithEvents btndeleteprofile As System.Windows.Forms.Button
    Friend WithEvents Keyword As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoogleCur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GooglePrev As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoogleTop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BingCur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BingPrev As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BingTop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YahooCur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YahooPrev As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YahooTop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents btneditprofile As System.Windows.Forms.Button

End Class
End Namespace
