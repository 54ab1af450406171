Namespace RankTracker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If SaveButton.Enabled Then
            Dim sure As DialogResult = MessageBox.Show("Are you sure you want to close the Rank Tracking module without saving first?", "Warning!", MessageBoxButtons.YesNoCancel)
            ' The window closes whatever is answered, so Cancel lets it go unsaved as No does.
            If sure = Windows.Forms.DialogResult.Cancel Or sure = Windows.Forms.DialogResult.No Then
                Try
                    If disposing AndAlso components IsNot Nothing Then
                        components.Dispose()
                    End If
                Finally
                    MyBase.Dispose(disposing)
                End Try
            ElseIf sure = Windows.Forms.DialogResult.Yes Then
                btnsave_Click(New Object, New EventArgs)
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
        Me.ProfileLabel = New System.Windows.Forms.Label()
        Me.ProfileComboBox = New System.Windows.Forms.ComboBox()
        Me.CreateButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.KeywordColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoogleCurrentColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GooglePreviousColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoogleTopColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YahooCurrentColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YahooPreviousColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YahooTopColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BingCurrentColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BingPreviousColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BingTopColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResultsNoteLabel = New System.Windows.Forms.Label()
        Me.GoogleLabel = New System.Windows.Forms.Label()
        Me.YahooLabel = New System.Windows.Forms.Label()
        Me.BingLabel = New System.Windows.Forms.Label()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.MaxLabel = New System.Windows.Forms.Label()
        Me.MaxTextBox = New System.Windows.Forms.TextBox()
        Me.MinLabel = New System.Windows.Forms.Label()
        Me.MinTextBox = New System.Windows.Forms.TextBox()
        Me.IntervalLabel = New System.Windows.Forms.Label()
        Me.HumanEmulationCheckBox = New System.Windows.Forms.CheckBox()
        Me.ProxyButton = New System.Windows.Forms.Button()
        Me.SearchTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DeleteProfileButton = New System.Windows.Forms.Button()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BrowserView = New System.Windows.Forms.WebBrowser()
        Me.EditProfileButton = New System.Windows.Forms.Button()
        Me.SaveAsButton = New System.Windows.Forms.Button()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProfileLabel
        '
        Me.ProfileLabel.AutoSize = True
        Me.ProfileLabel.Location = New System.Drawing.Point(97, 36)
        Me.ProfileLabel.Name = "Label1"
        Me.ProfileLabel.Size = New System.Drawing.Size(39, 13)
        Me.ProfileLabel.TabIndex = 21
        Me.ProfileLabel.Text = "Select:"
        '
        'ProfileComboBox
        '
        Me.ProfileComboBox.FormattingEnabled = True
        Me.ProfileComboBox.Location = New System.Drawing.Point(151, 28)
        Me.ProfileComboBox.Name = "cbprofile"
        Me.ProfileComboBox.Size = New System.Drawing.Size(152, 21)
        Me.ProfileComboBox.TabIndex = 22
        '
        'CreateButton
        '
        Me.CreateButton.Location = New System.Drawing.Point(325, 29)
        Me.CreateButton.Name = "btncreate"
        Me.CreateButton.Size = New System.Drawing.Size(75, 33)
        Me.CreateButton.TabIndex = 23
        Me.CreateButton.Text = "Create"
        Me.CreateButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Enabled = False
        Me.SaveButton.Location = New System.Drawing.Point(232, 118)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(75, 33)
        Me.SaveButton.TabIndex = 24
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ResultsGrid
        '
        Me.ResultsGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.KeywordColumn, Me.GoogleCurrentColumn, Me.GooglePreviousColumn, Me.GoogleTopColumn, Me.YahooCurrentColumn, Me.YahooPreviousColumn, Me.YahooTopColumn, Me.BingCurrentColumn, Me.BingPreviousColumn, Me.BingTopColumn})
        Me.ResultsGrid.Location = New System.Drawing.Point(16, 181)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.Size = New System.Drawing.Size(596, 337)
        Me.ResultsGrid.TabIndex = 25
        '
        'KeywordColumn
        '
        Me.KeywordColumn.HeaderText = "Keyword"
        Me.KeywordColumn.Name = "Keyword"
        '
        'GoogleCurrentColumn
        '
        Me.GoogleCurrentColumn.HeaderText = "Current"
        Me.GoogleCurrentColumn.Name = "GoogleCur"
        Me.GoogleCurrentColumn.Width = 50
        '
        'GooglePreviousColumn
        '
        Me.GooglePreviousColumn.HeaderText = "Prev"
        Me.GooglePreviousColumn.Name = "GooglePrev"
        Me.GooglePreviousColumn.Width = 50
        '
        'GoogleTopColumn
        '
        Me.GoogleTopColumn.HeaderText = "Top"
        Me.GoogleTopColumn.Name = "GoogleTop"
        Me.GoogleTopColumn.Width = 50
        '
        'YahooCurrentColumn
        '
        Me.YahooCurrentColumn.HeaderText = "Current"
        Me.YahooCurrentColumn.Name = "YahooCur"
        Me.YahooCurrentColumn.Width = 50
        '
        'YahooPreviousColumn
        '
        Me.YahooPreviousColumn.HeaderText = "Prev"
        Me.YahooPreviousColumn.Name = "YahooPrev"
        Me.YahooPreviousColumn.Width = 50
        '
        'YahooTopColumn
        '
        Me.YahooTopColumn.HeaderText = "Top"
        Me.YahooTopColumn.Name = "YahooTop"
        Me.YahooTopColumn.Width = 50
        '
        'BingCurrentColumn
        '
        Me.BingCurrentColumn.HeaderText = "Current"
        Me.BingCurrentColumn.Name = "BingCur"
        Me.BingCurrentColumn.Width = 50
        '
        'BingPreviousColumn
        '
        Me.BingPreviousColumn.HeaderText = "Prev"
        Me.BingPreviousColumn.Name = "BingPrev"
        Me.BingPreviousColumn.Width = 50
        '
        'BingTopColumn
        '
        Me.BingTopColumn.HeaderText = "Top"
        Me.BingTopColumn.Name = "BingTop"
        Me.BingTopColumn.Width = 50
        '
        'ResultsNoteLabel
        '
        Me.ResultsNoteLabel.AutoSize = True
        Me.ResultsNoteLabel.Location = New System.Drawing.Point(180, 220)
        Me.ResultsNoteLabel.Name = "Label2"
        Me.ResultsNoteLabel.Size = New System.Drawing.Size(0, 13)
        Me.ResultsNoteLabel.TabIndex = 26
        '
        'GoogleLabel
        '
        Me.GoogleLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GoogleLabel.AutoSize = True
        Me.GoogleLabel.Location = New System.Drawing.Point(216, 165)
        Me.GoogleLabel.Name = "Label3"
        Me.GoogleLabel.Size = New System.Drawing.Size(41, 13)
        Me.GoogleLabel.TabIndex = 27
        Me.GoogleLabel.Text = "Google"
        '
        'YahooLabel
        '
        Me.YahooLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.YahooLabel.AutoSize = True
        Me.YahooLabel.Location = New System.Drawing.Point(368, 165)
        Me.YahooLabel.Name = "Label4"
        Me.YahooLabel.Size = New System.Drawing.Size(38, 13)
        Me.YahooLabel.TabIndex = 28
        Me.YahooLabel.Text = "Yahoo"
        '
        'BingLabel
        '
        Me.BingLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BingLabel.AutoSize = True
        Me.BingLabel.Location = New System.Drawing.Point(512, 165)
        Me.BingLabel.Name = "Label5"
        Me.BingLabel.Size = New System.Drawing.Size(28, 13)
        Me.BingLabel.TabIndex = 29
        Me.BingLabel.Text = "Bing"
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(151, 118)
        Me.StartButton.Name = "btnstartcheck"
        Me.StartButton.Size = New System.Drawing.Size(75, 34)
        Me.StartButton.TabIndex = 30
        Me.StartButton.Text = "Start Checking"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'MaxLabel
        '
        Me.MaxLabel.AutoSize = True
        Me.MaxLabel.Location = New System.Drawing.Point(499, 86)
        Me.MaxLabel.Name = "Label8"
        Me.MaxLabel.Size = New System.Drawing.Size(50, 13)
        Me.MaxLabel.TabIndex = 36
        Me.MaxLabel.Text = "seconds"
        '
        'MaxTextBox
        '
        Me.MaxTextBox.Location = New System.Drawing.Point(462, 83)
        Me.MaxTextBox.Name = "txtmax"
        Me.MaxTextBox.Size = New System.Drawing.Size(24, 20)
        Me.MaxTextBox.TabIndex = 35
        Me.MaxTextBox.Text = "5"
        '
        'MinLabel
        '
        Me.MinLabel.AutoSize = True
        Me.MinLabel.Location = New System.Drawing.Point(337, 86)
        Me.MinLabel.Name = "Label6"
        Me.MinLabel.Size = New System.Drawing.Size(119, 13)
        Me.MinLabel.TabIndex = 34
        Me.MinLabel.Text = "Maximum delay between"
        '
        'MinTextBox
        '
        Me.MinTextBox.Location = New System.Drawing.Point(310, 83)
        Me.MinTextBox.Name = "txtmin"
        Me.MinTextBox.Size = New System.Drawing.Size(21, 20)
        Me.MinTextBox.TabIndex = 33
        Me.MinTextBox.Text = "2"
        '
        'IntervalLabel
        '
        Me.IntervalLabel.AutoSize = True
        Me.IntervalLabel.Location = New System.Drawing.Point(234, 86)
        Me.IntervalLabel.Name = "Label7"
        Me.IntervalLabel.Size = New System.Drawing.Size(70, 13)
        Me.IntervalLabel.TabIndex = 32
        Me.IntervalLabel.Text = "Minimum delay"
        '
        'HumanEmulationCheckBox
        '
        Me.HumanEmulationCheckBox.AutoSize = True
        Me.HumanEmulationCheckBox.Location = New System.Drawing.Point(117, 85)
        Me.HumanEmulationCheckBox.Name = "chkhumanemulation"
        Me.HumanEmulationCheckBox.Size = New System.Drawing.Size(111, 17)
        Me.HumanEmulationCheckBox.TabIndex = 37
        Me.HumanEmulationCheckBox.Text = "Human emulation"
        Me.HumanEmulationCheckBox.UseVisualStyleBackColor = True
        '
        'ProxyButton
        '
        Me.ProxyButton.Location = New System.Drawing.Point(313, 117)
        Me.ProxyButton.Name = "btnproxy"
        Me.ProxyButton.Size = New System.Drawing.Size(75, 34)
        Me.ProxyButton.TabIndex = 38
        Me.ProxyButton.Text = "Proxy manager"
        Me.ProxyButton.UseVisualStyleBackColor = True
        '
        'DeleteProfileButton
        '
        Me.DeleteProfileButton.Location = New System.Drawing.Point(487, 30)
        Me.DeleteProfileButton.Name = "btndeleteprofile"
        Me.DeleteProfileButton.Size = New System.Drawing.Size(75, 34)
        Me.DeleteProfileButton.TabIndex = 39
        Me.DeleteProfileButton.Text = "Delete"
        Me.DeleteProfileButton.UseVisualStyleBackColor = True
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusMessage})
        Me.StatusBar.Location = New System.Drawing.Point(0, 508)
        Me.StatusBar.Name = "StatusStrip1"
        Me.StatusBar.Size = New System.Drawing.Size(1086, 22)
        Me.StatusBar.TabIndex = 40
        Me.StatusBar.Text = "StatusStrip1"
        '
        'StatusMessage
        '
        Me.StatusMessage.Name = "ToolStripStatusLabel1"
        Me.StatusMessage.Size = New System.Drawing.Size(0, 17)
        '
        'BrowserView
        '
        Me.BrowserView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowserView.Location = New System.Drawing.Point(631, 4)
        Me.BrowserView.MinimumSize = New System.Drawing.Size(20, 20)
        Me.BrowserView.Name = "WebBrowser1"
        Me.BrowserView.ScriptErrorsSuppressed = True
        Me.BrowserView.Size = New System.Drawing.Size(455, 495)
        Me.BrowserView.TabIndex = 41
        Me.BrowserView.Url = New System.Uri("https://ro.search.yahoo.com/search?p=keysux&ei=UTF-8&n=100", System.UriKind.Absolute)
        '
        'EditProfileButton
        '
        Me.EditProfileButton.Location = New System.Drawing.Point(406, 30)
        Me.EditProfileButton.Name = "btneditprofile"
        Me.EditProfileButton.Size = New System.Drawing.Size(75, 33)
        Me.EditProfileButton.TabIndex = 42
        Me.EditProfileButton.Text = "Edit"
        Me.EditProfileButton.UseVisualStyleBackColor = True
        '
        'SaveAsButton
        '
        Me.SaveAsButton.Location = New System.Drawing.Point(394, 118)
        Me.SaveAsButton.Name = "btnsaveas"
        Me.SaveAsButton.Size = New System.Drawing.Size(75, 33)
        Me.SaveAsButton.TabIndex = 43
        Me.SaveAsButton.Text = "Copy"
        Me.SaveAsButton.UseVisualStyleBackColor = True
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Interval = 1000
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1086, 530)
        Me.Controls.Add(Me.SaveAsButton)
        Me.Controls.Add(Me.EditProfileButton)
        Me.Controls.Add(Me.BrowserView)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.DeleteProfileButton)
        Me.Controls.Add(Me.ProxyButton)
        Me.Controls.Add(Me.HumanEmulationCheckBox)
        Me.Controls.Add(Me.MaxLabel)
        Me.Controls.Add(Me.MaxTextBox)
        Me.Controls.Add(Me.MinLabel)
        Me.Controls.Add(Me.MinTextBox)
        Me.Controls.Add(Me.IntervalLabel)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.BingLabel)
        Me.Controls.Add(Me.YahooLabel)
        Me.Controls.Add(Me.GoogleLabel)
        Me.Controls.Add(Me.ResultsNoteLabel)
        Me.Controls.Add(Me.ResultsGrid)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.CreateButton)
        Me.Controls.Add(Me.ProfileComboBox)
        Me.Controls.Add(Me.ProfileLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmmain"
        Me.Text = "Synolio Web Marketing Suite"
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProfileLabel As System.Windows.Forms.Label
    Friend WithEvents ProfileComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CreateButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ResultsNoteLabel As System.Windows.Forms.Label
    Friend WithEvents GoogleLabel As System.Windows.Forms.Label
    Friend WithEvents YahooLabel As System.Windows.Forms.Label
    Friend WithEvents BingLabel As System.Windows.Forms.Label
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents MaxLabel As System.Windows.Forms.Label
    Friend WithEvents MaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MinLabel As System.Windows.Forms.Label
    Friend WithEvents MinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IntervalLabel As System.Windows.Forms.Label
    Friend WithEvents HumanEmulationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ProxyButton As System.Windows.Forms.Button
    Friend WithEvents SearchTimer As System.Windows.Forms.Timer
    Friend WithEvents DeleteProfileButton As System.Windows.Forms.Button
    Friend WithEvents KeywordColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoogleCurrentColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GooglePreviousColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoogleTopColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YahooCurrentColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YahooPreviousColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YahooTopColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BingCurrentColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BingPreviousColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BingTopColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BrowserView As System.Windows.Forms.WebBrowser
    Friend WithEvents EditProfileButton As System.Windows.Forms.Button
    Friend WithEvents SaveAsButton As System.Windows.Forms.Button
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer

End Class
End Namespace
