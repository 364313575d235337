' Shows a report page in an embedded web browser and lets the user preview it, print it, or export
' it to disk. The export handlers follow one pattern: a save dialog proposes a default name, the
' browser's markup is written to the chosen path, and a message box reports the outcome or the
' exception text. The PDF export first writes the page to a temporary HTML file, then runs an
' external wkhtmltopdf process and waits for it before checking the output. Pressing Enter in a
' text box or combo box moves focus on, as Tab would.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Text

Public Class ShowHTMLRpt
    Private misErrors As VariantType
    Private mQuery As String
    Private sErrMessage As String
    ''' <summary>
    ''' The key is read from the message's WParam, not from keyData, so modifier bits are not part
    ''' of the match. For Enter on a text box or combo box, a Tab keystroke is queued and True stops
    ''' the base class from seeing the Enter; any other key or control falls through to MyBase.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim wp As Keys = msg.WParam.ToInt32
        Select Case wp
            Case Keys.Enter
                ' The match uses the exact runtime type name, upper-cased, so a derived control
                ' does not qualify. For example, a MaskedTextBox gives "MASKEDTEXTBOX" and keeps
                ' the default Enter behaviour.
                Dim vType As String = ActiveControl.GetType().Name.Trim().ToUpper
                Select Case vType
                    Case ("TextBox".ToUpper)
                        SendKeys.Send("{tab}")
                        Return True
                    Case ("ComboBox".ToUpper)
                        SendKeys.Send("{tab}")
                        Return True
                End Select
            Case Else
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub ShowHTMLRpt_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub


    Private Sub ShowHTMLRpt_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdPrvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrvw.Click
        WebBrowser1.ShowPrintPreviewDialog()
    End Sub

    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrnt.Click

        WebBrowser1.ShowPrintDialog()

    End Sub

    Private Sub cmdExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Close()
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted


    End Sub

    Private Sub PanelAcct_Paint(sender As Object, e As PaintEventArgs) Handles PanelAcct.Paint

    End Sub

    Private Sub ToolStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked

    End Sub

    Private Sub cmdHTML_Click(sender As Object, e As EventArgs)
        Dim saveFileUI As New SaveFileDialog
        saveFileUI.Filter = "HTML Documents (*.html)|*.html"
        saveFileUI.FileName = "htmlfile1.html"
        If saveFileUI.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                Cursor = Cursors.WaitCursor
                ' The False argument means overwrite rather than append, so an existing file at
                ' the chosen path is replaced. DocumentText is the browser's current source text.
                My.Computer.FileSystem.WriteAllText(saveFileUI.FileName, WebBrowser1.DocumentText, False)
                Cursor = Cursors.Default
                If IO.File.Exists(saveFileUI.FileName) = True Then
                    MsgBox(saveFileUI.FileName + " created successfully!")
                Else
                    MsgBox("File Creation Error!")
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
        ' This reset also covers a cancelled dialog and the Catch path, where the reset inside the
        ' Try is skipped.
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdXLS_Click(sender As Object, e As EventArgs) Handles cmdXLS.Click
        Dim saveFileUI As New SaveFileDialog
        saveFileUI.Filter = "Excel Documents (*.xls)|*.xls"
        ' HH is the 24-hour clock, so 13:05:09 becomes "130509" in the default name.
        saveFileUI.FileName = "Excel_" & Format(Now(), "yyyyMMddHHmmss") + ".xls"
        If saveFileUI.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                Cursor = Cursors.WaitCursor
                ' The .xls file receives the page's HTML text as it is; nothing here converts it
                ' to another format.
                My.Computer.FileSystem.WriteAllText(saveFileUI.FileName, WebBrowser1.DocumentText, False)
                Cursor = Cursors.Default
                If IO.File.Exists(saveFileUI.FileName) = True Then
                    MsgBox(saveFileUI.FileName + " created successfully!")
                Else
                    MsgBox("File Creation Error!")
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The page is saved as HTML in a temporary file, which wkhtmltopdf turns into the chosen file;
    ''' the message reports whether that file then exists.
    ''' </summary>
    Private Sub cmdPDF_Click(sender As Object, e As EventArgs) Handles cmdPDF.Click
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "PDF File|*.pdf"
        saveFileDialog.Title = "Save PDF File"
        ' The default name is stamped to the second, so a save at 2024-03-07 13:05:09 proposes
        ' "PDF_20240307130509.pdf".
        saveFileDialog.FileName = "PDF_" & Format(Now(), "yyyyMMddHHmmss") + ".pdf"

        If saveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Take the file name selected by the user
            Dim finalFilePath As String = saveFileDialog.FileName

            ' Save the WebBrowser content as an HTML file in a temporary location
            Dim tempHtmlFile As String = sStartupPath & "\temp\" & "html_" & Format(Now(), "yyyyMMddHHmmss") + ".html"
            ' Body.Parent is the html element, so its OuterHtml gives the whole page as the
            ' browser's live DOM now holds it, rather than the text that was first loaded.
            Dim htmlContent As String = WebBrowser1.Document.Body.Parent.OuterHtml
            ' Writing with the document's own encoding keeps the bytes consistent with the charset
            ' the page declares.
            File.WriteAllText(tempHtmlFile, htmlContent, Encoding.GetEncoding(WebBrowser1.Document.Encoding))

            If IO.File.Exists(tempHtmlFile) = True Then
                ' Check if the source file exists
                If Not File.Exists(tempHtmlFile) Then
                    MsgBox("Error: Input HTML file not found at " & tempHtmlFile)
                Else
                    Try

                        Dim source As New Uri(tempHtmlFile)
                        ' WaitForExit blocks the form until the converter ends, so the check below
                        ' sees the finished file. If the executable cannot be started,
                        ' Process.Start throws and the Catch shows the exception.
                        Process.Start("wkhtmltopdf", """" & source.AbsoluteUri & """ """ & finalFilePath & """").WaitForExit()

                        If IO.File.Exists(finalFilePath) = True Then
                            MsgBox(finalFilePath + " created successfully!")
                        Else
                            MsgBox("File Creation Error!")
                        End If
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                End If
            End If
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdHTML_Click_1(sender As Object, e As EventArgs) Handles cmdHTML.Click
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "HTML File|*.html"
        saveFileDialog.Title = "Save HTML File"
        saveFileDialog.FileName = "HTML_" & Format(Now(), "yyyyMMddHHmmss") + ".html"

        If saveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Save the file selected by the user
            Dim finalFilePath As String = saveFileDialog.FileName

            Try
                ' Save the WebBrowser content as an HTML file
                Dim htmlContent As String = WebBrowser1.Document.Body.Parent.OuterHtml
                File.WriteAllText(finalFilePath, htmlContent, Encoding.GetEncoding(WebBrowser1.Document.Encoding))
                ' The success message follows the write with no existence check; a write failure
                ' reaches the user only as an exception through the Catch.
                MessageBox.Show("File saved successfully to " & finalFilePath)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
        Cursor = Cursors.Default
    End Sub
End Class
