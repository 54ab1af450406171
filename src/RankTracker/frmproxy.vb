' Hides this dialog, re-enables the main form, then splits each text-box line at its first colon
' into the main form's server and port lists and reports how many were added.
Namespace RankTracker
Public Class frmproxy

    Private Sub ProxyOkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyOkButton.Click
        Me.Visible = False
        frmmain.Enabled = True

        Dim addedCount As Integer
        Dim proxy As String
        Dim lastLine As Integer = ProxyTextBox.Lines.Count - 1
        addedCount = 0

        If lastLine >= 0 Then
            For i As Integer = 0 To lastLine
                proxy = ProxyTextBox.Lines(i).ToString
                Dim colonIndex As Integer = proxy.IndexOf(":")

                ' Lines without a colon are skipped and not counted; "host:8080" adds "host" and
                ' "8080".
                If Not colonIndex = -1 Then

                    frmmain.proxyserver.Add(proxy.Substring(0, colonIndex))
                    ' Everything after the first colon becomes the port, including any further
                    ' colons.
                    frmmain.proxyport.Add(proxy.Substring(colonIndex + 1, proxy.Length - colonIndex - 1))
                    addedCount += 1

                End If
            Next

            ' The label is only updated when the text box has at least one line.
            frmmain.MinLabel.Text = addedCount.ToString & " proxy added"
        End If
        frmmain.BringToFront()

    End Sub

    Private Sub frmproxy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
