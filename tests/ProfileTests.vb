Imports RankTracker

Public Class ProfileTests
    ''' <summary>
    ''' One field per line of the file: site address, Google address, language, exact-match flag,
    ''' then each keyword followed by its Current and Top for Google, Yahoo and Bing.
    ''' </summary>
    Const Shop As String = "http://www.example.com|http://www.google.com|lang_en|False|running shoes|3|1|4|2|0|5|hiking boots|1|1|1|1|1|1"

    ''' <summary>
    ''' Reads a profile file back in the same |-joined form, so it compares directly with the
    ''' strings given to Profiles; the trailing line break that Profiles writes adds no empty line.
    ''' </summary>
    Shared Function Lines(ByVal profile As String) As String
        Return String.Join("|", File.ReadAllLines(Path.Combine(Projects, profile & ".ini")))
    End Function

    ''' <summary>
    ''' Joins one grid row's cell values with |, keyword first; String.Join writes an empty cell as
    ''' nothing between the bars.
    ''' </summary>
    Shared Function Row(ByVal main As frmmain, ByVal index As Integer) As String
        Return String.Join("|", main.ResultsGrid.Rows(index).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))
    End Function

    <Fact>
    Sub CreateWritesTheProfileAndAddsItToTheList()
        Run(Sub()
                Profiles()
                Dim main = MainWindow()
                main.CreateButton.PerformClick()
                Dim create As frmnewprofile = My.MyProject.Forms.frmnewprofile
                create.ProfileNameTextBox.Text = "shop"
                create.WebsiteTextBox.Text = "http://www.example.com"
                create.LocaleComboBox.SelectedItem = "Google.co.uk"
                create.LanguageComboBox.SelectedItem = "fr"
                create.DomainCheckBox.Checked = True
                create.KeywordsTextBox.Text = "running shoes" & vbCrLf & "hiking boots"
                create.SaveProfileButton.PerformClick()
                ' A new profile starts every keyword at six zeros.
                Assert.Equal("http://www.example.com|http://www.google.co.uk|lang_fr|True|running shoes|0|0|0|0|0|0|hiking boots|0|0|0|0|0|0", Lines("shop"))
                Assert.Contains("shop", main.ProfileComboBox.Items.Cast(Of String))
                Assert.True(main.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub CreateRefusesAnEmptyNameAnExistingNameAndNoKeywords()
        Run(Sub()
                Profiles("shop", Shop)
                MainWindow().CreateButton.PerformClick()
                Dim create As frmnewprofile = My.MyProject.Forms.frmnewprofile
                ' Set before the clicks, so each refusal's message box is answered and its text
                ' recorded in order.
                Answer(DialogResult.OK)
                ' First attempt: keywords but an empty name.
                create.KeywordsTextBox.Text = "running shoes"
                create.SaveProfileButton.PerformClick()
                ' Second attempt: the name of the existing profile.
                create.ProfileNameTextBox.Text = "shop"
                create.SaveProfileButton.PerformClick()
                ' Third attempt: a new name but no keywords.
                create.ProfileNameTextBox.Text = "blog"
                create.KeywordsTextBox.Text = ""
                create.SaveProfileButton.PerformClick()
                Assert.Equal({"Please enter a valid profile name", "A profile with this name already exists. Please enter another name",
                              "Please enter or import keywords before creating profile."}, Messages)
                ' No refused attempt writes a file, and shop.ini keeps its content.
                Assert.Equal({"shop.ini"}, Directory.GetFiles(Projects).Select(Function(f) Path.GetFileName(f)))
                Assert.Equal(Shop, Lines("shop"))
            End Sub)
    End Sub

    <Fact>
    Sub ImportAddsTheLinesOfTheChosenFile()
        Run(Sub()
                Profiles()
                Dim list As String = Path.Combine(Folder, "keywords.txt")
                File.WriteAllLines(list, {"hiking boots", "trail shoes"})
                MainWindow().CreateButton.PerformClick()
                Dim create As frmnewprofile = My.MyProject.Forms.frmnewprofile
                create.KeywordsTextBox.Text = "running shoes"
                ' The file's lines are appended after the text already typed.
                AnswerFile(create.FileDialog, list)
                create.ImportKeywordsButton.PerformClick()
                Assert.Equal({"running shoes", "hiking boots", "trail shoes"}, create.KeywordsTextBox.Lines)
                ' Cancelling the dialog leaves the keywords as they were.
                AnswerFile(create.FileDialog, Nothing)
                create.ImportKeywordsButton.PerformClick()
                Assert.Equal({"running shoes", "hiking boots", "trail shoes"}, create.KeywordsTextBox.Lines)
            End Sub)
    End Sub

    <Fact>
    Sub GrabAddsThePageEntriesInCreateAndEdit()
        Run(Sub()
                Profiles("shop", Shop)
                Dim page As String = Path.Combine(Folder, "page.html")
                File.WriteAllText(page, "<html><ol><li><a title=""trail shoes"">trail shoes</a></li><li><a title=""sandals"">sandals</a></li></ol></html>")
                Dim main = MainWindow()
                main.CreateButton.PerformClick()
                Dim create As frmnewprofile = My.MyProject.Forms.frmnewprofile
                ' Grab reads the page through its file URI, and its two entries are expected among
                ' the keywords, trail shoes first.
                create.SiteTextBox.Text = New Uri(page).AbsoluteUri
                create.GrabButton.PerformClick()
                Assert.Equal("trail shoes", create.KeywordsTextBox.Lines(0))
                Assert.Contains("sandals", create.KeywordsTextBox.Lines)
                ' The create dialog is closed before the edit dialog is opened.
                create.Close()
                page = Path.Combine(Folder, "page2.html")
                ' This page holds the phrase only as its title.
                File.WriteAllText(page, "<html><head><title>trail shoes</title></head></html>")
                Choose(main, "shop")
                main.EditProfileButton.PerformClick()
                Dim edit As frmeditprofile = My.MyProject.Forms.frmeditprofile
                edit.txtsite.Text = New Uri(page).AbsoluteUri
                edit.btngrab.PerformClick()
                ' Grab appends to the profile's keywords; the comparison ignores blank lines.
                Assert.Equal({"running shoes", "hiking boots", "trail shoes"}, edit.txtkeywords.Lines.Where(Function(l) l <> ""))
            End Sub)
    End Sub

    <Fact>
    Sub SelectFillsTheGridOrSaysTheFileIsGone()
        Run(Sub()
                Profiles("shop", Shop, "gone", Shop)
                Dim main = MainWindow()
                Choose(main, "shop")
                ' The six stored numbers fill the Previous and Top columns while realtime starts
                ' at 0: Google 3 and 1, Yahoo 4 and 2, Bing 0 and 5.
                Assert.Equal("running shoes|0|3|1|0|4|2|0|0|5", Row(main, 0))
                Assert.Equal("hiking boots|0|1|1|0|1|1|0|1|1", Row(main, 1))
                ' A freshly loaded profile has nothing to save.
                Assert.False(main.SaveButton.Enabled)
                ' Deleted after the window has listed it, so choosing gone reaches a file that no
                ' longer exists.
                File.Delete(Path.Combine(Projects, "gone.ini"))
                Answer(DialogResult.OK)
                Choose(main, "gone")
                Assert.Equal({"Project files are corrupted! You can try re-importing the project."}, Messages)
            End Sub)
    End Sub

    <Fact>
    Sub EditOpensFilledAndSavesKeepingEachKeptKeywordsPositions()
        Run(Sub()
                Profiles("shop", Shop)
                Dim main = MainWindow()
                Choose(main, "shop")
                main.EditProfileButton.PerformClick()
                Dim edit As frmeditprofile = My.MyProject.Forms.frmeditprofile
                Assert.Equal("shop", edit.txtprofilename.Text)
                ' The address comes back with a trailing slash.
                Assert.Equal("http://www.example.com/", edit.txtwebsite.Text)
                Assert.False(edit.chkdomain.Checked)
                Assert.Equal({"running shoes", "hiking boots"}, edit.txtkeywords.Lines)
                edit.txtwebsite.Text = "http://www.example.org"
                edit.chkdomain.Checked = True
                ' This language is saved as lr=lang_es-419, unlike the lang_fr form in the create
                ' test.
                edit.cblanguage.SelectedItem = "Latin American Spanish"
                edit.txtkeywords.Text = "running shoes" & vbCrLf & "trail shoes"
                edit.btnsaveprofile.PerformClick()
                ' running shoes keeps its six numbers, hiking boots is dropped and trail shoes
                ' starts at zeros, while the site, exact flag and language change.
                Dim saved As String = "http://www.example.org|http://www.google.com|lr=lang_es-419|True|running shoes|3|1|4|2|0|5|trail shoes|0|0|0|0|0|0"
                Assert.Equal(saved, Lines("shop"))
                Assert.Equal("trail shoes|0|0|0|0|0|0|0|0|0", Row(main, 1))
                Assert.True(main.Enabled)
                ' edit still works after reopening because the default instance is reused; the
                ' empty keyword list is refused and the file stays as saved.
                main.EditProfileButton.PerformClick()
                Answer(DialogResult.OK)
                edit.txtkeywords.Text = ""
                edit.btnsaveprofile.PerformClick()
                Assert.Equal({"Invalid Keywords, please enter at least 1 keyword."}, Messages)
                Assert.Equal(saved, Lines("shop"))
            End Sub)
    End Sub

    <Fact>
    Sub EditAfterACheckListsTheProfilesKeywords()
        Run(Sub()
                Profiles("shop", Shop)
                Dim main = MainWindow()
                ' A full check first rewrites the grid; Edit must still list the profile's own
                ' keywords.
                CheckTests.Check(main, "shop")
                main.EditProfileButton.PerformClick()
                Assert.Equal({"running shoes", "hiking boots"}, My.MyProject.Forms.frmeditprofile.txtkeywords.Lines)
            End Sub)
    End Sub

    <Fact>
    Sub EditOpenedTwiceKeepsItsTitleAndKeywords()
        Run(Sub()
                Profiles("shop", Shop)
                Dim main = MainWindow()
                Choose(main, "shop")
                ' Taken before opening, so both openings use this same form.
                Dim edit As frmeditprofile = My.MyProject.Forms.frmeditprofile
                For i As Integer = 1 To 2
                    main.EditProfileButton.PerformClick()
                    edit.btncancel.PerformClick()
                Next
                ' Opening twice must neither change the title nor repeat the keywords.
                Assert.Equal("Edit a Profile", edit.Text)
                Assert.Equal({"running shoes", "hiking boots"}, edit.txtkeywords.Lines)
            End Sub)
    End Sub

    <Fact>
    Sub DeleteAsksAndRemovesTheProfileOrSaysNoneIsChosen()
        Run(Sub()
                Profiles("shop", Shop, "blog", Shop)
                Dim main = MainWindow()
                Choose(main, "shop")
                ' Yes confirms the deletion question.
                Answer(DialogResult.Yes)
                main.DeleteProfileButton.PerformClick()
                Assert.False(File.Exists(Path.Combine(Projects, "shop.ini")))
                Assert.Equal({"blog"}, main.ProfileComboBox.Items.Cast(Of String))
                ' With shop removed, this second click asks nothing and only says that no profile
                ' is chosen.
                main.DeleteProfileButton.PerformClick()
                Assert.Equal({"Are you sure you want to delete the current rank profile?", "Choose a profile to delete!"}, Messages)
            End Sub)
    End Sub
End Class
