Namespace RankTracker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmnewprofile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmnewprofile))
        Me.LocaleGroup = New System.Windows.Forms.GroupBox()
        Me.LocaleLabel = New System.Windows.Forms.Label()
        Me.LocaleComboBox = New System.Windows.Forms.ComboBox()
        Me.LanguageLabel = New System.Windows.Forms.Label()
        Me.LanguageComboBox = New System.Windows.Forms.ComboBox()
        Me.WebsiteLabel = New System.Windows.Forms.Label()
        Me.WebsiteTextBox = New System.Windows.Forms.TextBox()
        Me.KeywordsLabel = New System.Windows.Forms.Label()
        Me.KeywordsTextBox = New System.Windows.Forms.TextBox()
        Me.DomainCheckBox = New System.Windows.Forms.CheckBox()
        Me.SaveProfileButton = New System.Windows.Forms.Button()
        Me.ImportKeywordsButton = New System.Windows.Forms.Button()
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ProfileNameLabel = New System.Windows.Forms.Label()
        Me.ProfileNameTextBox = New System.Windows.Forms.TextBox()
        Me.SiteGroup = New System.Windows.Forms.GroupBox()
        Me.GrabButton = New System.Windows.Forms.Button()
        Me.SiteTextBox = New System.Windows.Forms.TextBox()
        Me.LocaleGroup.SuspendLayout()
        Me.SiteGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'LocaleGroup
        '
        Me.LocaleGroup.Controls.Add(Me.LocaleLabel)
        Me.LocaleGroup.Controls.Add(Me.LocaleComboBox)
        Me.LocaleGroup.Controls.Add(Me.LanguageLabel)
        Me.LocaleGroup.Controls.Add(Me.LanguageComboBox)
        Me.LocaleGroup.Location = New System.Drawing.Point(19, 87)
        Me.LocaleGroup.Name = "GroupBox5"
        Me.LocaleGroup.Size = New System.Drawing.Size(244, 89)
        Me.LocaleGroup.TabIndex = 21
        Me.LocaleGroup.TabStop = False
        Me.LocaleGroup.Text = "Google"
        '
        'LocaleLabel
        '
        Me.LocaleLabel.AutoSize = True
        Me.LocaleLabel.Location = New System.Drawing.Point(11, 22)
        Me.LocaleLabel.Name = "Label6"
        Me.LocaleLabel.Size = New System.Drawing.Size(79, 13)
        Me.LocaleLabel.TabIndex = 8
        Me.LocaleLabel.Text = "Local domain:"
        '
        'LocaleComboBox
        '
        Me.LocaleComboBox.FormattingEnabled = True
        Me.LocaleComboBox.Items.AddRange(New Object() {"Google.com", "Google.co.uk", "Google.ca", "Google.com.au", "Google.co.jp", "Google.de", "Google.fr ", "Google.it", "Google.es", "Google.com.ar ", "Google.com.br", "Google.com.mx", "Google.co.za", "Google.ch", "Google.com.tr", "Google.ae", "Google.al", "Google.dz", "Google.as", "Google.ad", "Google.am", "Google.az", "Google.be", "Google.com.bd", "Google.by", "Google.ba", "Google.bg", "Google.kh", "Google.cz", "Google.com.eg", "Google.ee", "Google.com.et", "Google.fi", "Google.com.gh", "Google.gr", "Google.gl", "Google.gp", "Google.gm", "Google.ge", "Google.hk", "Google.hu", "Google.is", "Google.co.in", "Google.co.id", "Google.ie", "Google.co.il", "Google.lv", "Google.co.ls", "Google.com.kw;", "Google.lt", "Google.lu", "Google.mk", "Google.com.my", "Google.com.na", "Google.com.np", "Google.nl", "Google.co.nz", "Google.ne", "Google.com.ng", "Google.no", "Google.com.pk ", "Google.com.pa", "Google.com.py", "Google.com.pe", "Google.com.ph", "Google.pl", "Google.pt", "Google.ro", "Google.ru", "Google.rw", "Google.com.sa", "Google.com.sg", "Google.sk", "Google.co.ug", "Google.com.ua", "Google.com.uy", "Google.co.uz", "Google.com.vn"})
        Me.LocaleComboBox.Location = New System.Drawing.Point(96, 19)
        Me.LocaleComboBox.Name = "cblocal"
        Me.LocaleComboBox.Size = New System.Drawing.Size(121, 21)
        Me.LocaleComboBox.TabIndex = 3
        Me.LocaleComboBox.Text = "Google.com"
        '
        'LanguageLabel
        '
        Me.LanguageLabel.AutoSize = True
        Me.LanguageLabel.Location = New System.Drawing.Point(11, 55)
        Me.LanguageLabel.Name = "Label7"
        Me.LanguageLabel.Size = New System.Drawing.Size(58, 13)
        Me.LanguageLabel.TabIndex = 10
        Me.LanguageLabel.Text = "Language:"
        '
        'LanguageComboBox
        '
        Me.LanguageComboBox.FormattingEnabled = True
        Me.LanguageComboBox.Items.AddRange(New Object() {"en", "af", "ar", "ar_DZ", "eu", "bg", "ca", "zh-CN", "zh-TW", "hr", "cs", "da", "nl", "en_US", "en_GB", "et", "fi", "fr", "de", "el", "hu", "is", "in", "ga", "it", "ja", "ko", "lv", "lt", "no", "fa", "pl", "pt", "pt_BR", "rm", "ro", "ru", "sr", "sk", "sl", "es", "es_419", "sv", "th", "tr", "uk", "vi"})
        Me.LanguageComboBox.Location = New System.Drawing.Point(96, 55)
        Me.LanguageComboBox.Name = "cblanguage"
        Me.LanguageComboBox.Size = New System.Drawing.Size(121, 21)
        Me.LanguageComboBox.TabIndex = 4
        Me.LanguageComboBox.Text = "en"
        '
        'WebsiteLabel
        '
        Me.WebsiteLabel.AutoSize = True
        Me.WebsiteLabel.Location = New System.Drawing.Point(32, 55)
        Me.WebsiteLabel.Name = "Label1"
        Me.WebsiteLabel.Size = New System.Drawing.Size(49, 13)
        Me.WebsiteLabel.TabIndex = 22
        Me.WebsiteLabel.Text = "Website:"
        '
        'WebsiteTextBox
        '
        Me.WebsiteTextBox.Location = New System.Drawing.Point(105, 52)
        Me.WebsiteTextBox.Name = "txtwebsite"
        Me.WebsiteTextBox.Size = New System.Drawing.Size(158, 20)
        Me.WebsiteTextBox.TabIndex = 2
        '
        'KeywordsLabel
        '
        Me.KeywordsLabel.AutoSize = True
        Me.KeywordsLabel.Location = New System.Drawing.Point(332, 24)
        Me.KeywordsLabel.Name = "Label2"
        Me.KeywordsLabel.Size = New System.Drawing.Size(56, 13)
        Me.KeywordsLabel.TabIndex = 24
        Me.KeywordsLabel.Text = "Keywords:"
        '
        'KeywordsTextBox
        '
        Me.KeywordsTextBox.Location = New System.Drawing.Point(335, 53)
        Me.KeywordsTextBox.Multiline = True
        Me.KeywordsTextBox.Name = "txtkeywords"
        Me.KeywordsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.KeywordsTextBox.Size = New System.Drawing.Size(220, 274)
        Me.KeywordsTextBox.TabIndex = 6
        '
        'DomainCheckBox
        '
        Me.DomainCheckBox.AutoSize = True
        Me.DomainCheckBox.Location = New System.Drawing.Point(33, 278)
        Me.DomainCheckBox.Name = "chkdomain"
        Me.DomainCheckBox.Size = New System.Drawing.Size(226, 17)
        Me.DomainCheckBox.TabIndex = 5
        Me.DomainCheckBox.Text = "Get only websites with my domain extension"
        Me.DomainCheckBox.UseVisualStyleBackColor = True
        '
        'SaveProfileButton
        '
        Me.SaveProfileButton.Location = New System.Drawing.Point(35, 313)
        Me.SaveProfileButton.Name = "btnsaveprofile"
        Me.SaveProfileButton.Size = New System.Drawing.Size(98, 23)
        Me.SaveProfileButton.TabIndex = 7
        Me.SaveProfileButton.Text = "Create profile"
        Me.SaveProfileButton.UseVisualStyleBackColor = True
        '
        'ImportKeywordsButton
        '
        Me.ImportKeywordsButton.Location = New System.Drawing.Point(151, 313)
        Me.ImportKeywordsButton.Name = "btnimportkeywords"
        Me.ImportKeywordsButton.Size = New System.Drawing.Size(98, 23)
        Me.ImportKeywordsButton.TabIndex = 8
        Me.ImportKeywordsButton.Text = "Import keywords"
        Me.ImportKeywordsButton.UseVisualStyleBackColor = True
        '
        'FileDialog
        '
        Me.FileDialog.FileName = "opnfldlg"
        '
        'ProfileNameLabel
        '
        Me.ProfileNameLabel.AutoSize = True
        Me.ProfileNameLabel.Location = New System.Drawing.Point(34, 24)
        Me.ProfileNameLabel.Name = "Label3"
        Me.ProfileNameLabel.Size = New System.Drawing.Size(68, 13)
        Me.ProfileNameLabel.TabIndex = 29
        Me.ProfileNameLabel.Text = "Profile name:"
        '
        'ProfileNameTextBox
        '
        Me.ProfileNameTextBox.Location = New System.Drawing.Point(107, 22)
        Me.ProfileNameTextBox.Name = "txtprofilename"
        Me.ProfileNameTextBox.Size = New System.Drawing.Size(156, 20)
        Me.ProfileNameTextBox.TabIndex = 1
        '
        'SiteGroup
        '
        Me.SiteGroup.Controls.Add(Me.GrabButton)
        Me.SiteGroup.Controls.Add(Me.SiteTextBox)
        Me.SiteGroup.Location = New System.Drawing.Point(23, 187)
        Me.SiteGroup.Name = "GroupBox1"
        Me.SiteGroup.Size = New System.Drawing.Size(239, 85)
        Me.SiteGroup.TabIndex = 30
        Me.SiteGroup.TabStop = False
        Me.SiteGroup.Text = "Get more keywords "
        '
        'GrabButton
        '
        Me.GrabButton.Location = New System.Drawing.Point(70, 59)
        Me.GrabButton.Name = "btngrab"
        Me.GrabButton.Size = New System.Drawing.Size(95, 20)
        Me.GrabButton.TabIndex = 31
        Me.GrabButton.Text = "Grab keywords"
        Me.GrabButton.UseVisualStyleBackColor = True
        '
        'SiteTextBox
        '
        Me.SiteTextBox.Location = New System.Drawing.Point(14, 19)
        Me.SiteTextBox.Name = "txtsite"
        Me.SiteTextBox.Size = New System.Drawing.Size(212, 20)
        Me.SiteTextBox.TabIndex = 0
        '
        'frmnewprofile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 354)
        Me.Controls.Add(Me.SiteGroup)
        Me.Controls.Add(Me.ProfileNameTextBox)
        Me.Controls.Add(Me.ProfileNameLabel)
        Me.Controls.Add(Me.ImportKeywordsButton)
        Me.Controls.Add(Me.SaveProfileButton)
        Me.Controls.Add(Me.DomainCheckBox)
        Me.Controls.Add(Me.KeywordsTextBox)
        Me.Controls.Add(Me.KeywordsLabel)
        Me.Controls.Add(Me.WebsiteTextBox)
        Me.Controls.Add(Me.WebsiteLabel)
        Me.Controls.Add(Me.LocaleGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmnewprofile"
        Me.Text = "Create new profile"
        Me.LocaleGroup.ResumeLayout(False)
        Me.LocaleGroup.PerformLayout()
        Me.SiteGroup.ResumeLayout(False)
        Me.SiteGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LocaleGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LocaleLabel As System.Windows.Forms.Label
    Friend WithEvents LocaleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LanguageLabel As System.Windows.Forms.Label
    Friend WithEvents LanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents WebsiteLabel As System.Windows.Forms.Label
    Friend WithEvents WebsiteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeywordsLabel As System.Windows.Forms.Label
    Friend WithEvents KeywordsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DomainCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SaveProfileButton As System.Windows.Forms.Button
    Friend WithEvents ImportKeywordsButton As System.Windows.Forms.Button
    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ProfileNameLabel As System.Windows.Forms.Label
    Friend WithEvents ProfileNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SiteGroup As System.Windows.Forms.GroupBox
    Friend WithEvents GrabButton As System.Windows.Forms.Button
    Friend WithEvents SiteTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
