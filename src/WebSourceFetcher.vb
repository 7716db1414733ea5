' Fetches a web page's source into a rich text box, colours its tags and comments, and lets the
' user save, load, copy or clear that text. The fetch handler turns the typed address into a full
' URL, reads the whole response body into the box, and then calls SyntaxHighlight even when the
' fetch failed. The box's text is the state every handler shares. Each save handler writes it
' through its own dialog, the load handler replaces it line by line without recolouring, and the
' clear handlers empty it.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Public Class WebSourceFetcher
    Private Sub btnFetch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFetch.Click
        Try
            Dim strURL As String
            If (txtWebAddress.Text.StartsWith("http://") Or txtWebAddress.Text.StartsWith("https://")) Then
                strURL = txtWebAddress.Text
            Else
                If (txtWebAddress.Text.StartsWith("www.")) Then
                    strURL = "http://" & txtWebAddress.Text
                Else
                    strURL = "http://www." & txtWebAddress.Text
                End If
            End If
            ' A malformed address makes the Uri constructor throw, and so does a failed request
            ' below; both end in the same error message box.
            Dim objWebAddress As New Uri(strURL)
            Dim objStreamReader As StreamReader
            Dim objRequest As System.Net.WebRequest
            objRequest = System.Net.WebRequest.Create(objWebAddress)
            Using objResponse As System.Net.WebResponse = objRequest.GetResponse
                ' StreamReader over a bare stream decodes as UTF-8 unless the body starts with a
                ' byte order mark for another encoding.
                objStreamReader = New StreamReader(objResponse.GetResponseStream)
                rchtxtSource.Text = objStreamReader.ReadToEnd
            End Using
        Catch ex As Exception
            MessageBox.Show("Cannot Get Source!", "Error")
        End Try
        ' This call sits outside the Try, so after a failed fetch it recolours whatever text the
        ' box already held.
        Call SyntaxHighlight()
    End Sub

    Private Sub SyntaxHighlight()
        ' The caret position is saved because each colouring step moves the selection, and the
        ' caret is put back there at the end.
        Dim startSelect As Integer = rchtxtSource.SelectionStart

        ' "." does not cross line breaks and ".*?" is lazy, so a match ends at the first ">" on
        ' its line. For example, "<a href='x'>text</a>" gives two matches, "<a href='x'>" and
        ' "</a>".
        Dim tagPattern = New Regex("<.*?>|<html>|</html>|<head.*?>|</head>|<body.*?>|</body>|<div.*?>|</div>|<span.*?>|</span>|<title.*?>|</title>|<style.*?>|</style>|<script.*?>|</script>|<link.*?/>|<meta.*?/>|<base.*?/>|<center.*?>|</center>|<a.*?>|</a>")
        For Each tagMatch As Match In tagPattern.Matches(rchtxtSource.Text)
            rchtxtSource.Select(tagMatch.Index, tagMatch.Value.Length)
            rchtxtSource.SelectionColor = Color.Blue
            ' Collapsing the selection to the caret and setting black there keeps later typing
            ' from picking up the last colour applied.
            rchtxtSource.Select(startSelect, 0)
            rchtxtSource.SelectionColor = Color.Black
        Next

        ' Traced on "<!-- note -->", the first alternative matches "<!-". Scanning from the next
        ' character, the second matches "- note -->" up to the first "->". Together they grey the
        ' whole comment, and because this pass runs after the tag pass, grey overrides blue.
        Dim commentPattern = New Regex("<!-.*?|.*?->")
        For Each commentMatch As Match In commentPattern.Matches(rchtxtSource.Text)
            rchtxtSource.Select(commentMatch.Index, commentMatch.Value.Length)
            rchtxtSource.SelectionColor = Color.Gray
            rchtxtSource.Select(startSelect, 0)
            rchtxtSource.SelectionColor = Color.Black
        Next
        rchtxtSource.SelectionStart = startSelect
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Putting back the scheme prefix means a host typed after it takes the fetch handler's
        ' "used as typed" branch.
        txtWebAddress.Text = "http://"
        rchtxtSource.Clear()
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Programmed by Another Author" & vbNewLine & "copyright 2010 www.other-site.example")
    End Sub

    Private Sub HtmlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HtmlToolStripMenuItem.Click
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim wf As StreamWriter
            ' The writer creates or overwrites the chosen file. WriteLine adds one line break
            ' after the text.
            wf = New StreamWriter(SaveFileDialog1.FileName)
            wf.WriteLine(rchtxtSource.Text)
            wf.Close()
            MsgBox("Source saved to" & SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub TxtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtToolStripMenuItem.Click
        If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim wf As StreamWriter
            wf = New StreamWriter(SaveFileDialog2.FileName)
            wf.WriteLine(rchtxtSource.Text)
            wf.Close()
            MsgBox("Source saved to" & SaveFileDialog2.FileName)
        End If
    End Sub

    Private Sub OtherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherToolStripMenuItem.Click
        If SaveFileDialog3.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim wf As StreamWriter
            wf = New StreamWriter(SaveFileDialog3.FileName)
            wf.WriteLine(rchtxtSource.Text)
            wf.Close()
            MsgBox("Source saved to" & SaveFileDialog3.FileName)
        End If
    End Sub

    Private Sub LoadHTMLFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadHTMLFileToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim rf As StreamReader
            rchtxtSource.Clear()
            rf = New StreamReader(OpenFileDialog1.FileName)
            ' Peek returns -1 only at end of file. Each line is appended with vbNewLine, so CR, LF
            ' or CRLF endings all become CRLF, and a final line break is added.
            While rf.Peek > -1
                rchtxtSource.AppendText(rf.ReadLine() & vbNewLine)
            End While
            rf.Close()
        End If
    End Sub

    Private Sub CopySourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopySourceToolStripMenuItem.Click
        ' Selecting everything first makes Copy place the full text, with its colours, on the
        ' clipboard. The whole text stays selected afterwards.
        rchtxtSource.SelectAll()
        rchtxtSource.Copy()
        MsgBox("Source has been copied to clipboard.")
    End Sub

    Private Sub ClearWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearWindowToolStripMenuItem.Click
        txtWebAddress.Text = "http://"
        rchtxtSource.Clear()
    End Sub

    Private Sub ExitApplicationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitApplicationToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("Programmed by Sample Author" & vbNewLine & "Sample Software Works" & vbNewLine & "http://www.sample-software.example" & vbNewLine & _
               "Copyright © SampleSoftWorks 2013" & vbNewLine & vbNewLine & "author@mail.example")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim sURL As String
        sURL = "http://www.sample-software.example"
        Try
            ' If starting the address directly throws Win32Exception, the address is handed to the
            ' xdg-open command instead.
            System.Diagnostics.Process.Start(sURL)
        Catch ex As System.ComponentModel.Win32Exception
            System.Diagnostics.Process.Start("xdg-open", sURL)
        End Try
    End Sub
End Class
