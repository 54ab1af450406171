' Edits a rank-tracking profile and saves it as a text file named after the profile in the
' application's projects folder. The two combo boxes turn the chosen country and language into the
' query fragments held in the public google and language fields, and saving writes those fragments
' as the file's second and third lines. For each keyword, the save handler copies the previous and
' top positions from the main form's ResultsGrid, then hides this form, re-enables the main form
' and calls its cbprofile_SelectedIndexChanged handler. The grab button downloads a page and adds
' text from its title to the keyword box.
Imports System.IO
Imports System.Net
Namespace RankTracker
Public Class frmeditprofile
    ''' <summary>
    ''' Set by cblocal_SelectedIndexChanged to a "gl=" fragment. If no country is picked it stays
    ''' Nothing, and WriteLine then writes an empty second line.
    ''' </summary>
    Public google As String
    ''' <summary>
    ''' Set only when the chosen language text matches one of the listed names exactly; otherwise it
    ''' keeps its earlier value.
    ''' </summary>
    Public language As String
    ''' <summary>
    ''' The form is hidden, not closed, so the text already entered is still there the next time it
    ''' is shown.
    ''' </summary>
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.Visible = False
        frmmain.Enabled = True
        frmmain.BringToFront()
    End Sub
    Private Sub btnsaveprofile_Click(sender As Object, e As EventArgs) Handles btnsaveprofile.Click
        ' The profile name is checked before any path is built, and the keyword box is checked
        ' before any file is touched, so a rejected save leaves the old file as it was.
        If txtprofilename.Text = String.Empty Then
            MsgBox("Invalid profile name")
            Exit Sub
        End If
        ' The name is joined to the path as typed; for example, "shop" gives the application
        ' folder plus \projects\shop.ini.
        Dim profilesPath As String = My.Application.Info.DirectoryPath & "\projects\"
        Dim profFile As String = profilesPath & txtprofilename.Text & ".ini"
        If txtkeywords.Text = String.Empty Then
            MsgBox("Invalid Keywords, please enter at least 1 keyword.")
            Exit Sub
        End If
        ' Deleting a file that does not exist raises no error, so the first save of a new name
        ' goes through.
        File.Delete(profFile)
        Try
            ' File layout: website, gl line, lr line, then True or False for exact domain match. After
            ' that come seven lines per keyword: the keyword, then googlePrev, googleTop, yahooPrev,
            ' yahooTop, bingPrev and bingTop. Any reader of the file must follow this order.
            Dim sw As New StreamWriter(profFile)
            sw.WriteLine(txtwebsite.Text)
            sw.WriteLine(google)
            sw.WriteLine(language)
            ' The fourth line stores the checkbox as the literal words False or True.
            If chkdomain.Checked = False Then
                sw.WriteLine("False")
            Else
                sw.WriteLine("True")
            End If
            For i As Integer = 0 To txtkeywords.Lines.Count - 1
                Dim currentKeyword As String = Trim(txtkeywords.Lines(i).ToString)
                ' Blank lines are skipped, so keywords after a gap are still written.
                If currentKeyword = String.Empty Then Continue For
                ' These zeros stay in place when no grid row matches the keyword, so a new keyword
                ' is saved with 0 for all six positions.
                Dim googlePrev As Integer = 0, googleTop As Integer = 0, bingPrev As Integer = 0, bingTop As Integer = 0, yahooPrev As Integer = 0, yahooTop As Integer = 0
                ' Every row is scanned without stopping, so if a keyword fills more than one row,
                ' the last matching row supplies the values. Columns 1, 4 and 7 are not read. For
                ' example, a row whose cells 2 and 3 hold 5 and 2 gives googlePrev 5 and googleTop
                ' 2.
                For j As Integer = 0 To frmmain.ResultsGrid.Rows.Count - 1
                    If currentKeyword = frmmain.ResultsGrid.Rows(j).Cells(0).Value Then
                        googlePrev = frmmain.ResultsGrid.Rows(j).Cells(2).Value
                        googleTop = frmmain.ResultsGrid.Rows(j).Cells(3).Value
                        yahooPrev = frmmain.ResultsGrid.Rows(j).Cells(5).Value
                        yahooTop = frmmain.ResultsGrid.Rows(j).Cells(6).Value
                        bingPrev = frmmain.ResultsGrid.Rows(j).Cells(8).Value
                        bingTop = frmmain.ResultsGrid.Rows(j).Cells(9).Value
                    End If
                Next
                ' The untrimmed line is written here, while the grid match above used the trimmed
                ' text, so any surrounding spaces are kept in the file.
                sw.WriteLine(txtkeywords.Lines(i).ToString)
                sw.WriteLine(googlePrev)
                sw.WriteLine(googleTop)
                sw.WriteLine(yahooPrev)
                sw.WriteLine(yahooTop)
                sw.WriteLine(bingPrev)
                sw.WriteLine(bingTop)
            Next
            ' Close flushes the buffered lines; the form is hidden only after every line has been
            ' written.
            sw.Close()
            Me.Visible = False
            frmmain.Enabled = True
            frmmain.BringToFront()
            ' The main form's handler is called directly, with this button as the sender and a new
            ' EventArgs.
            frmmain.cbprofile_SelectedIndexChanged(sender, New EventArgs)


        Catch ex As Exception
            ' This is reached by any failure inside the Try, including a grid cell that cannot be
            ' converted to Integer. The form stays visible so the user can try again.
            MsgBox("Error Creating Profile")
        End Try
    End Sub
    Private Sub cblocal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cblocal.KeyPress

        ' Marking each key as handled stops typed characters, so the text can only come from
        ' picking an item in the list.
        e.Handled = True
    End Sub

    Private Sub cblocal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cblocal.SelectedIndexChanged
        Dim g As String = cblocal.Text
        Dim index As Integer
        index = g.IndexOf("-")
        ' Everything after the first hyphen and the one character that follows it is kept. For
        ' example, "Germany - de" has its hyphen at index 8 and a length of 12, so Right takes 12
        ' - 8 - 2 = 2 characters, which gives "gl=de".
        google = "gl=" & Microsoft.VisualBasic.Right(g, g.Length - index - 2)

    End Sub

    Private Sub cblanguage_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cblanguage.KeyPress
        e.Handled = True
    End Sub

    Private Sub cblanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cblanguage.SelectedIndexChanged
        ' The comparison is exact, and several names end in a space, so the list items must carry
        ' that same space to match.
        Dim g As String = cblanguage.Text
        If g = "Arabic " Then
            language = "lr=lang_ar"
        ElseIf g = "Bengali " Then
            language = "lr=lang_bn"
        ElseIf g = "Chinese (Simplified) " Then
            language = "lr=lang_zh-CN"
        ElseIf g = "Chinese (Traditional) " Then
            language = "lr=lang_zh-TW"
        ElseIf g = "Danish" Then
            language = "lr=lang_da"
        ElseIf g = "Dutch" Then
            language = "lr=lang_nl"
        ElseIf g = "English" Then
            language = "lr=lang_en"
        ElseIf g = "Estonian" Then
            language = "lr=lang_et"
        ElseIf g = "Finnish" Then
            language = "lr=lang_fi"
        ElseIf g = "French" Then
            language = "lr=lang_fr"
        ElseIf g = "German" Then
            language = "lr=lang_de"
        ElseIf g = "Greek" Then
            language = "lr=lang_el"
        ElseIf g = "Gujarati " Then
            language = "lr=lang_gu"
        ElseIf g = "Hebrew " Then
            language = "lr=lang_iw"
        ElseIf g = "Hindi " Then
            language = "lr=lang_hi"
        ElseIf g = "Hungarian" Then
            language = "lr=lang_hu"
        ElseIf g = "Icelandic" Then
            language = "lr=lang_Is"
        ElseIf g = "Indonesian" Then
            language = "lr=lang_id"
        ElseIf g = "Irish" Then
            language = "lr=lang_Ga"
        ElseIf g = "Italian" Then
            language = "lr=lang_it"
        ElseIf g = "Japanese" Then
            language = "lr=lang_ja"
        ElseIf g = "Korean" Then
            language = "lr=lang_ko"
        ElseIf g = "Latvian" Then
            language = "lr=lang_lv"
        ElseIf g = "Lithuanian" Then
            language = "lr=lang_lt"
        ElseIf g = "Norwegian" Then
            language = "lr=lang_no"
        ElseIf g = "Portuguese" Then
            language = "lr=lang_pt"
        ElseIf g = "Romanian" Then
            language = "lr=lang_ro"
        ElseIf g = "Russian" Then
            language = "lr=lang_ru"
        ElseIf g = "Spanish" Then
            language = "lr=lang_es"
        ElseIf g = "Swedish" Then
            language = "lr=lang_sv"
        ElseIf g = "Turkish" Then
            language = "lr=lang_tr"
        ElseIf g = "Urdu " Then
            language = "lr=lang_ur"
        ElseIf g = "Czech" Then
            language = "lr=lang_cs"
        ElseIf g = "Welsh" Then
            language = "lr=lang_Cy"
        ElseIf g = "Polish" Then
            language = "lr=lang_pl"
        ElseIf g = "Catalan" Then
            language = "lr=lang_ca"
        ElseIf g = "Latin" Then
            language = "lr=lang_la"
        ElseIf g = "Slovak" Then
            language = "lr=lang_sk"
        ElseIf g = "Esperanto" Then
            language = "lr=lang_eo"
        ElseIf g = "Filipino " Then
            language = "lr=lang_tl"
        ElseIf g = "Ukrainian" Then
            language = "lr=lang_uk"
        ElseIf g = "Interlingua " Then
            language = "lr=lang_ia"
        ElseIf g = "Croatian" Then
            language = "lr=lang_hr"
        ElseIf g = "Thai " Then
            language = "lr=lang_th"
        ElseIf g = "Vietnamese" Then
            language = "lr=lang_vi"
        ElseIf g = "Kannada " Then
            language = "lr=lang_kn"
        ElseIf g = "Telugu " Then
            language = "lr=lang_te"
        ElseIf g = "Malay" Then
            language = "lr=lang_ms"
        ElseIf g = "Latin American Spanish" Then
            language = "lr=lang_es-419"
        ElseIf g = "Serbian" Then
            language = "lr=lang_sr"
        ElseIf g = "Farsi (Persian)" Then
            language = "lr=lang_fa"
        ElseIf g = "Slovenian" Then
            language = "lr=lang_sl"
        ElseIf g = "Albanian" Then
            language = "lr=lang_sq"
        ElseIf g = "Nepali " Then
            language = "lr=lang_ne"
        ElseIf g = "Bulgarian" Then
            language = "lr=lang_bg"
        ElseIf g = "Macedonian" Then
            language = "lr=lang_mk"
        ElseIf g = "Kurdish" Then
            language = "lr=lang_ckb"
        ElseIf g = "Haitian Creole" Then
            language = "lr=lang_ht"
        ElseIf g = "Malayalam " Then
            language = "lr=lang_ml"
        ElseIf g = "Romansh" Then
            language = "lr=lang_rm"
        ElseIf g = "Sinhalese " Then
            language = "lr=lang_si"
        ElseIf g = "Swahili" Then
            language = "lr=lang_sw"
        ElseIf g = "Afrikaans" Then
            language = "lr=lang_af"
        ElseIf g = "Armenian " Then
            language = "lr=lang_hy"
        ElseIf g = "Azerbaijani" Then
            language = "lr=lang_az"
        ElseIf g = "Belarusian" Then
            language = "lr=lang_be"
        ElseIf g = "Basque" Then
            language = "lr=lang_eu"
        ElseIf g = "Bosnian" Then
            language = "lr=lang_bs"
        ElseIf g = "Mongolian " Then
            language = "lr=lang_mn"
        ElseIf g = "Icelandic" Then
            language = "lr=lang_is"
        ElseIf g = "Georgian" Then
            language = "lr=lang_ka"
        End If

    End Sub

    Private Sub btngrab_Click(sender As Object, e As EventArgs) Handles btngrab.Click

       
        Try
            ' An invalid address or a failed request jumps to the empty Catch, so the keyword box
            ' is left unchanged.
            Dim request As WebRequest = WebRequest.Create(txtsite.Text)
            Dim response As WebResponse = request.GetResponse
            Dim stream As Stream = response.GetResponseStream
            Dim sr As StreamReader = New StreamReader(stream)
            Dim line As String = sr.ReadToEnd
            response.Close()
            Dim index As Integer

            ' For example, "<head><title>Shop</title>" is cut to start at "<title>", then to end
            ' before "</title>", and once the opening tag is removed it leaves "Shop".
            index = line.IndexOf("<title>")
            line = Microsoft.VisualBasic.Right(line, line.Length - index)
            index = line.IndexOf("</title>")
            line = Microsoft.VisualBasic.Left(line, index)
            line = line.Replace("<title>", String.Empty)
            ' A title holds no meta tag, so it is kept whole.
            index = line.IndexOf("<meta")
            ' This drops the text before "<meta", along with that tag and the three characters
            ' after it.
            If index <> -1 Then line = Microsoft.VisualBasic.Right(line, line.Length - index - 8)
            ' Each closing quote-and-bracket becomes a line break, so every remaining piece
            ' becomes its own keyword line.
            line = line.Replace(""">", vbNewLine)
            ' If the box is empty, its text is replaced; if its first line is blank, the text is
            ' appended straight on; otherwise a line break is added first.
            If txtkeywords.Lines.Count = 0 Then
                txtkeywords.Text = line
            Else
                If Trim(txtkeywords.Lines(0)) = String.Empty Then
                    txtkeywords.AppendText(line)
                Else
                    txtkeywords.AppendText(vbNewLine & line)
                End If
            End If
            ' Every line is trimmed and written back through Lines.
            Dim strArray() As String = Me.txtkeywords.Lines

            For indicie As Integer = 0 To strArray.Count - 1
                strArray(indicie) = strArray(indicie).Trim()
            Next
            Me.txtkeywords.Lines = strArray
            ' This replacement runs after the trimming, so the lines it creates are not trimmed.
            txtkeywords.Text = Microsoft.VisualBasic.Replace(txtkeywords.Text, """ />", vbNewLine)
        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
