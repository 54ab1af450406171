' The form collects a new ranking profile (a website, a Google address, a language code, a domain
' flag and a keyword list) and writes it to an .ini file in the application's projects folder. The
' Load handler sets defaults for googleAddress and language, and the two combo-box handlers
' overwrite them on each pick, so a save always has values to write. Keywords come from typing,
' from a text-file import, or from a list scraped off a web page. After a successful save, frmmain
' is re-enabled and offered the new profile name.
Namespace RankTracker
Public Class frmnewprofile

    ''' <summary>
    ''' Select local domain and language
    ''' </summary>
    Dim googleAddress As String
    ''' <summary>
    ''' language holds a Google code such as "lang_en"; together with googleAddress it becomes the
    ''' second and third lines of the profile file.
    ''' </summary>
    Dim language As String


    Private Sub frmnewprofile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Filter for the open file dialog
        FileDialog.Filter = "TXT files (*.txt)|*.txt"
        ' Clearing the name makes the dialog open without a file preselected.
        FileDialog.FileName = String.Empty

        googleAddress = "http://www.google.com"
        language = "lang_en"

    End Sub

    ''' <summary>
    ''' Each line of the chosen file is appended below any keywords already in the box, so importing
    ''' twice adds the lines twice.
    ''' </summary>
    Private Sub ImportKeywordsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportKeywordsButton.Click
        If FileDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return
        Dim filename As String = FileDialog.FileName
        Dim text As String

        ' A cancelled dialog returns above, so the last file is not imported again.
        If System.IO.File.Exists(filename) = True Then
            Dim objReader As New System.IO.StreamReader(filename)

            Do
                ' ReadLine returns Nothing only at end of file; an empty line in the file comes
                ' back as "" and is still appended.
                text = objReader.ReadLine()
                If text IsNot Nothing Then
                    ' A newline is added only when text already exists, so an empty box does not
                    ' get a blank first line.
                    If KeywordsTextBox.Lines.Length > 0 Then
                        KeywordsTextBox.AppendText(Environment.NewLine & text)
                    Else
                        KeywordsTextBox.AppendText(text)
                    End If

                End If
            Loop Until text Is Nothing
            objReader.Close()
            objReader = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Three checks run in order: non-empty name, no existing file, non-empty keywords. Each
    ''' failure shows a message and returns before anything is written.
    ''' </summary>
    Private Sub SaveProfileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveProfileButton.Click


        If ProfileNameTextBox.Text = String.Empty Then
            MsgBox("Please enter a valid profile name")
            Return
        End If
        Dim directory As String
        Dim filepath As String
        ' For a profile named "shop", the path becomes the application folder plus
        ' "\projects\shop.ini".
        directory = My.Application.Info.DirectoryPath + "\projects\"
        filepath = directory & ProfileNameTextBox.Text & ".ini"

        ' A StreamWriter opened on a path replaces an existing file, so this check is what keeps
        ' an existing profile from being overwritten.
        If System.IO.File.Exists(filepath) = True Then
            MsgBox("A profile with this name already exists. Please enter another name")
            Return
        End If

        If KeywordsTextBox.Text = String.Empty Then
            MsgBox("Please enter or import keywords before creating profile.")
            Return
        End If

        Dim textWriter As System.IO.StreamWriter

        Try
            ' If the projects folder is missing, this throws and the generic message is shown.
            textWriter = New System.IO.StreamWriter(filepath)
            ' The header is four lines: website, Google address, language code, then the domain
            ' flag as "True" or "False".
            textWriter.WriteLine(WebsiteTextBox.Text)
            textWriter.WriteLine(googleAddress)
            textWriter.WriteLine(language)
            If DomainCheckBox.Checked = False Then
                textWriter.WriteLine("False")
            Else
                textWriter.WriteLine("True")
            End If


            ' Blank or whitespace-only lines are skipped, so keywords after a gap are still
            ' written.
            For i = 0 To (KeywordsTextBox.Lines.Count() - 1)
                If Trim(KeywordsTextBox.Lines(i).ToString()) = String.Empty Then
                    Continue For
                End If

                ' The keyword is written as typed, untrimmed, although the blank test above used a
                ' trimmed copy.
                textWriter.WriteLine(KeywordsTextBox.Lines(i).ToString())

                ' Each keyword is followed by six lines of "0", giving seven lines per keyword.
                ' Two keywords therefore make a file of 4 + 14 = 18 lines.
                textWriter.WriteLine(0)
                textWriter.WriteLine(0)
                textWriter.WriteLine(0)
                textWriter.WriteLine(0)
                textWriter.WriteLine(0)
                textWriter.WriteLine(0)


            Next


            ' Closing flushes the written lines to disk before the form hides and the profile is
            ' offered in frmmain.
            textWriter.Close()
            ' The form is only hidden, so Dispose does not run; frmmain is re-enabled here instead.
            Me.Visible = False
            frmmain.Enabled = True
            frmmain.BringToFront()
            ' This adds the new profile to frmmain's list so it can be chosen straight away.
            frmmain.ProfileComboBox.Items.Add(ProfileNameTextBox.Text)
            Return
        Catch ex As Exception
            ' Any exception from opening or writing the file ends here, and the form stays visible
            ' so the user can change the input and save again.
            MsgBox("An error occurred while creating your profile. Please try again later")
        End Try


    End Sub

    Private Sub LocaleComboBox_KeyPress(ByVal sender As System.Object, _
       ByVal e As System.Windows.Forms.KeyPressEventArgs) _
       Handles LocaleComboBox.KeyPress
        ' Blocking typed keys keeps the text limited to list items, so the Google address built below
        ' always comes from a listed entry.
        e.Handled = True
        ' Handle no keypress event here.
    End Sub

    Private Sub LocaleComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocaleComboBox.SelectedIndexChanged
        Dim text As String = LocaleComboBox.Text
        ' The chosen domain becomes the Google address that the check puts before "/search?q=".
        googleAddress = "http://www." + Trim(text).ToLower()
    End Sub

    Private Sub LanguageComboBox_KeyPress(ByVal sender As System.Object, _
  ByVal e As System.Windows.Forms.KeyPressEventArgs) _
  Handles LanguageComboBox.KeyPress
        ' Typing is blocked as in the locale box, so the text checked below comes only from a list
        ' pick.
        e.Handled = True
        ' Handle no keypress event here.
    End Sub


    ''' <summary>
    ''' Most entries map by adding "lang_" in front, but "pt_BR" and "es_419" change their
    ''' underscore to a hyphen. Text with no match leaves language unchanged.
    ''' </summary>
    Private Sub LanguageComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageComboBox.SelectedIndexChanged
        Dim text As String = LanguageComboBox.Text
        If text = "en" Then
            language = "lang_en"
        ElseIf text = "af" Then
            language = "lang_af"
        ElseIf text = "ar" Then
            language = "lang_ar"
        ElseIf text = "ar_DZ" Then
            language = "lang_ar_DZ"
        ElseIf text = "eu" Then
            language = "lang_eu"
        ElseIf text = "bg" Then
            language = "lang_bg"
        ElseIf text = "ca" Then
            language = "lang_ca"
        ElseIf text = "zh-CN" Then
            language = "lang_zh-CN"
        ElseIf text = "zh-TW" Then
            language = "lang_zh-TW"
        ElseIf text = "hr" Then
            language = "lang_hr"
        ElseIf text = "cs" Then
            language = "lang_cs"
        ElseIf text = "da" Then
            language = "lang_da"
        ElseIf text = "nl" Then
            language = "lang_nl"
        ElseIf text = "en_US" Then
            language = "lang_en_US"
        ElseIf text = "en_GB" Then
            language = "lang_en_GB"
        ElseIf text = "et" Then
            language = "lang_et"
        ElseIf text = "fi" Then
            language = "lang_fi"
        ElseIf text = "fr" Then
            language = "lang_fr"
        ElseIf text = "de" Then
            language = "lang_de"
        ElseIf text = "el" Then
            language = "lang_el"
        ElseIf text = "hu" Then
            language = "lang_hu"
        ElseIf text = "is" Then
            language = "lang_is"
        ElseIf text = "in" Then
            language = "lang_in"
        ElseIf text = "ga" Then
            language = "lang_ga"
        ElseIf text = "it" Then
            language = "lang_it"
        ElseIf text = "ja" Then
            language = "lang_ja"
        ElseIf text = "ko" Then
            language = "lang_ko"
        ElseIf text = "lv" Then
            language = "lang_lv"
        ElseIf text = "lt" Then
            language = "lang_lt"
        ElseIf text = "no" Then
            language = "lang_no"
        ElseIf text = "fa" Then
            language = "lang_fa"
        ElseIf text = "pl" Then
            language = "lang_pl"
        ElseIf text = "pt" Then
            language = "lang_pt"
        ElseIf text = "pt_BR" Then
            language = "lang_pt-BR"
        ElseIf text = "rm" Then
            language = "lang_rm"
        ElseIf text = "ro" Then
            language = "lang_ro"
        ElseIf text = "ru" Then
            language = "lang_ru"
        ElseIf text = "sr" Then
            language = "lang_sr"
        ElseIf text = "sk" Then
            language = "lang_sk"
        ElseIf text = "sl" Then
            language = "lang_sl"
        ElseIf text = "es" Then
            language = "lang_es"
        ElseIf text = "es_419" Then
            language = "lang_es-419"
        ElseIf text = "sv" Then
            language = "lang_sv"
        ElseIf text = "th" Then
            language = "lang_th"
        ElseIf text = "tr" Then
            language = "lang_tr"
        ElseIf text = "uk" Then
            language = "lang_uk"
        ElseIf text = "vi" Then
            language = "lang_vi"
        End If

    End Sub

    Private Sub GrabButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrabButton.Click
        Try
            ' The URL is taken as typed. Any failure in the download or in the cutting below is
            ' caught and ignored, and the box is only changed once all cutting has succeeded.
            Dim myWebRequest As System.Net.WebRequest = System.Net.WebRequest.Create(SiteTextBox.Text)
            Dim myResponse As System.Net.WebResponse = myWebRequest.GetResponse()
            Dim streamResponse As System.IO.Stream = myResponse.GetResponseStream()
            Dim myStreamReader As System.IO.StreamReader = New System.IO.StreamReader(streamResponse)
            Dim output As String = myStreamReader.ReadToEnd()
            myResponse.Close()
            Dim location As Integer
            Dim keywords() As String

            ' IndexOf gives -1 when "<ol>" is absent. Right then asks for more characters than
            ' exist and returns the whole page.
            location = output.IndexOf("<ol>")
            ' With a 100-character page and "<ol>" at index 30, Right keeps the last 70
            ' characters, which start at "<ol>".
            output = Strings.Right(output, output.Length - location)
            location = output.IndexOf("</ol>")
            ' If "</ol>" is missing, location is -1 and Left throws, so nothing is added.
            output = Strings.Left(output, location)
            output = output.Replace("<li>", String.Empty)
            location = output.IndexOf("title=""")
            ' The 7 skipped characters are the length of title=", so the text starts right at the
            ' first title value.
            output = Strings.Right(output, (output.Length - location - 7))
            ' Each quote-plus-bracket that closes a tag becomes a line break, so every title value
            ' ends its own line.
            output = output.Replace(""">", vbNewLine)

            ' An empty box is replaced outright. A box whose first line is blank is appended to
            ' directly, and otherwise the scraped text starts on a new line.
            If KeywordsTextBox.Lines.Count() = 0 Then
                KeywordsTextBox.Text = output
            Else
                If Trim(KeywordsTextBox.Lines(0)) = String.Empty Then
                    KeywordsTextBox.AppendText(output)
                Else
                    KeywordsTextBox.AppendText(vbNewLine & output)
                End If

            End If


            keywords = KeywordsTextBox.Lines()

            ' Trimming each line removes leftover indentation from the page markup before the
            ' lines are written back.
            For i = 0 To keywords.Count() - 1
                keywords(i) = keywords(i).Trim
            Next

            KeywordsTextBox.Lines = keywords
            ' Remaining closing anchor tags become line breaks, which splits the link text from
            ' the markup that follows it.
            KeywordsTextBox.Text = Replace(KeywordsTextBox.Text, "</a>", vbNewLine)


        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
