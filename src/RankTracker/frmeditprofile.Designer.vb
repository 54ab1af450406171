Namespace RankTracker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmeditprofile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmeditprofile))
        Me.txtprofilename = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnsaveprofile = New System.Windows.Forms.Button()
        Me.chkdomain = New System.Windows.Forms.CheckBox()
        Me.txtkeywords = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtwebsite = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cblocal = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cblanguage = New System.Windows.Forms.ComboBox()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btngrab = New System.Windows.Forms.Button()
        Me.txtsite = New System.Windows.Forms.TextBox()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtprofilename
        '
        Me.txtprofilename.Enabled = False
        Me.txtprofilename.Location = New System.Drawing.Point(100, 22)
        Me.txtprofilename.Name = "txtprofilename"
        Me.txtprofilename.Size = New System.Drawing.Size(156, 20)
        Me.txtprofilename.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Profile Name"
        '
        'btnsaveprofile
        '
        Me.btnsaveprofile.Location = New System.Drawing.Point(12, 307)
        Me.btnsaveprofile.Name = "btnsaveprofile"
        Me.btnsaveprofile.Size = New System.Drawing.Size(98, 23)
        Me.btnsaveprofile.TabIndex = 34
        Me.btnsaveprofile.Text = "Save Profile"
        Me.btnsaveprofile.UseVisualStyleBackColor = True
        '
        'chkdomain
        '
        Me.chkdomain.AutoSize = True
        Me.chkdomain.Location = New System.Drawing.Point(26, 273)
        Me.chkdomain.Name = "chkdomain"
        Me.chkdomain.Size = New System.Drawing.Size(226, 17)
        Me.chkdomain.TabIndex = 32
        Me.chkdomain.Text = "Match Daomain Exactly (Ex. Www.Site.com)"
        Me.chkdomain.UseVisualStyleBackColor = True
        '
        'txtkeywords
        '
        Me.txtkeywords.Location = New System.Drawing.Point(334, 51)
        Me.txtkeywords.Multiline = True
        Me.txtkeywords.Name = "txtkeywords"
        Me.txtkeywords.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtkeywords.Size = New System.Drawing.Size(220, 279)
        Me.txtkeywords.TabIndex = 33
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(331, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Keywords"
        '
        'txtwebsite
        '
        Me.txtwebsite.Location = New System.Drawing.Point(98, 52)
        Me.txtwebsite.Name = "txtwebsite"
        Me.txtwebsite.Size = New System.Drawing.Size(158, 20)
        Me.txtwebsite.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Website"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.cblocal)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.cblanguage)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 87)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(244, 89)
        Me.GroupBox5.TabIndex = 36
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Advanced Google Options"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Location Setting"
        '
        'cblocal
        '
        Me.cblocal.FormattingEnabled = True
        Me.cblocal.Items.AddRange(New Object() {"Google Default", "Algeria", "Angola", "Argentina", "Armenia", "Australia", "Austria", "Azerbaijan", "Bahrain", "Belgium", "Belize", "Bhutan", "Bolivia", "Brazil", "Bulgaria", "Cambodia", "Cameroon", "Canada", "China", "Colombia", "Costa Rica", "Croatia", "Cuba", "Czech Republic", "Denmark", "Dominica", "Dominican Republic", "Ecuador", "El Salvador", "Estonia", "Ethiopia", "Fiji Islands", "Finland", "France", "Germany", "Ghana", "Greece", "Guatemala", "Guyana", "Honduras", "Hong Kong", "Hungary", "India", "Indonesia", "Iran", "Ireland", "Iraq", "Israel", "Italy", "Japan", "Kuwait", "Laos", "Latvia", "Lebanon", "Liberia", "Libyan Arab Jamahiriya", "Lithunia", "Luxembourg", "Madagascar", "Malaysia", "Maldives", "Malta", "Mauritius", "Mexico", "Monaco", "Mongolia", "Morocco", "Mozambique", "Myanmar", "Nepal", "Netherlands", "New Zealand", "Nicaragua", "Nigeria", "Norway", "Oman", "Pakistan", "Panama", "Paraguay", "Peru", "Phillippines", "Poland", "Portugal", "Puerto Rico", "Qatar", "Reunion", "Romania", "Russian Federation", "Rwanda", "Saudi Arabia", "Senegal", "Serbia", "Seychelles", "Singapore", "Slovakia", "South Africa", "South Korea", "Spain", "Sri Lanka", "Switzerland", "Syrian Arab Republic", "Tajikistan", "Thailand", "Trinidad and Tobago", "Tunisia", "Turkey", "Uzbekistan", "Ukraine", "United Arab Emirates", "United Kingdom", "United States", "Uruguay", "Venezuela", "Yemen", "Yugoslavia", "Zimbabwe"})
        Me.cblocal.Location = New System.Drawing.Point(96, 19)
        Me.cblocal.Name = "cblocal"
        Me.cblocal.Size = New System.Drawing.Size(121, 21)
        Me.cblocal.TabIndex = 3
        Me.cblocal.Text = "Google Default"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Language"
        '
        'cblanguage
        '
        Me.cblanguage.FormattingEnabled = True
        Me.cblanguage.Items.AddRange(New Object() {"Arabic ", "Bengali ", "Chinese (Simplified) ", "Chinese (Traditional) ", "Danish", "Dutch", "English", "Estonian", "Finnish", "French", "German", "Greek", "Gujarati ", "Hebrew ", "Hindi ", "Hungarian", "Icelandic", "Indonesian", "Irish", "Italian", "Japanese", "Korean", "Latvian", "Lithuanian", "Norwegian", "Portuguese", "Romanian", "Russian", "Spanish", "Swedish", "Turkish", "Urdu ", "Czech", "Welsh", "Polish", "Catalan", "Latin", "Slovak", "Esperanto", "Filipino ", "Ukrainian", "Interlingua ", "Croatian", "Thai ", "Vietnamese", "Kannada ", "Telugu ", "Malay", "Latin American Spanish", "Serbian", "Farsi (Persian)", "Slovenian", "Albanian", "Nepali ", "Bulgarian", "Macedonian", "Kurdish", "Haitian Creole", "Malayalam ", "Romansh", "Sinhalese ", "Swahili", "Afrikaans", "Armenian ", "Azerbaijani", "Belarusian", "Basque", "Bosnian", "Mongolian ", "Icelandic", "Georgian"})
        Me.cblanguage.Location = New System.Drawing.Point(96, 55)
        Me.cblanguage.Name = "cblanguage"
        Me.cblanguage.Size = New System.Drawing.Size(121, 21)
        Me.cblanguage.TabIndex = 4
        Me.cblanguage.Text = "Arabic "
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(155, 307)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(98, 23)
        Me.btncancel.TabIndex = 35
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btngrab)
        Me.GroupBox1.Controls.Add(Me.txtsite)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 182)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(244, 85)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Add to keywords from site"
        '
        'btngrab
        '
        Me.btngrab.Location = New System.Drawing.Point(70, 59)
        Me.btngrab.Name = "btngrab"
        Me.btngrab.Size = New System.Drawing.Size(95, 20)
        Me.btngrab.TabIndex = 31
        Me.btngrab.Text = "Grab Keywords"
        Me.btngrab.UseVisualStyleBackColor = True
        '
        'txtsite
        '
        Me.txtsite.Location = New System.Drawing.Point(14, 19)
        Me.txtsite.Name = "txtsite"
        Me.txtsite.Size = New System.Drawing.Size(212, 20)
        Me.txtsite.TabIndex = 0
        '
        'frmeditprofile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 358)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtprofilename)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnsaveprofile)
        Me.Controls.Add(Me.chkdomain)
        Me.Controls.Add(Me.txtkeywords)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtwebsite)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditprofile"
        Me.Text = "Edit a Profile"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtprofilename As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnsaveprofile As System.Windows.Forms.Button
    Friend WithEvents chkdomain As System.Windows.Forms.CheckBox
    Friend WithEvents txtkeywords As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtwebsite As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cblocal As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cblanguage As System.Windows.Forms.ComboBox
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btngrab As System.Windows.Forms.Button
    Friend WithEvents txtsite As System.Windows.Forms.TextBox
End Class
End Namespace
