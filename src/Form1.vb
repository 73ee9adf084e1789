''' <summary>
''' Watches a web page for a block number and warns when it comes close to one of several round
''' thresholds. The page text goes from WebBrowser1 into TextBox2. Fixed character ranges are cut
''' from it into TextBox1 and TextBox3, and the number in TextBox1 becomes popblock, which
''' compareblock then checks. The same steps (wait for load, extract, check) run at form load, on
''' each Timer1 tick and on Button1. Ticking either checkbox starts the timer. Other buttons show
''' help text or start the wallet executable or batch files by relative name.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Holds the last block number parsed from the page. It is 0 after load until a parse succeeds,
    ''' and a failed parse leaves the previous value in place.
    ''' </summary>
    Public popblock As Integer

    ''' <summary>
    ''' Returns the full visible text of the page body. If the document or body is missing, the
    ''' message is shown and an empty string is returned, which then makes the callers' Substring
    ''' calls throw.
    ''' </summary>
    Private Function GetWebBrowserText() As String
        Dim strText As String = ""
        Try
            With WebBrowser1.Document
                strText = .Body.InnerText
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return strText
    End Function

    ''' <summary>
    ''' Warns when popblock is 1 to 499 blocks below any of five thresholds, 60000 to 100000 in
    ''' steps of 10000. Example: popblock 59600 gives 60000 - 59600 = 400, which is under 500 and
    ''' above 0, so a warning with 400 appears. At 59500 the gap is exactly 500, so no warning
    ''' appears. At 60000 or more the gap is zero or negative. The thresholds are 10000 apart, so at
    ''' most one test passes per call.
    ''' </summary>
    Private Function compareblock() As Integer
        If 60000 - popblock < 500 And 60000 - popblock > 0 Then
            ' Str puts a leading space before a positive number, so the message reads with a space
            ' after the colon.
            MsgBox("Epic Pop Warning: " & Str(60000 - popblock) & " Blocks to go..")
        End If

        If 70000 - popblock < 500 And 70000 - popblock > 0 Then
            MsgBox("Epic Pop Warning: " & Str(70000 - popblock) & " Blocks to go..")
        End If

        If 80000 - popblock < 500 And 80000 - popblock > 0 Then
            MsgBox("Epic Pop Warning: " & Str(80000 - popblock) & " Blocks to go..")
        End If

        If 90000 - popblock < 500 And 90000 - popblock > 0 Then
            MsgBox("Epic Pop Warning: " & Str(90000 - popblock) & " Blocks to go..")
        End If

        If 100000 - popblock < 500 And 100000 - popblock > 0 Then
            MsgBox("Epic Pop Warning: " & Str(100000 - popblock) & " Blocks to go..")
        End If

    End Function

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        popblock = 0
        Me.PictureBox1.Image = My.Resources.popcoin_new1

        ' DoEvents keeps the message loop running so the browser can finish loading; the handler
        ' stays in this loop until ReadyState reaches Complete.
        Do Until WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop

        Try
            TextBox2.Text = GetWebBrowserText()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The block number is read from a fixed spot in the page text: six characters from index
        ' 320, trimmed. Substring throws if the text is shorter than 326 characters, for example
        ' when it is empty; the error is then shown and the form starts without a block.
        Try
            TextBox1.Text = TextBox2.Text.Substring(320, 6)
            ' Taking 20 characters from index 325 needs page text of at least 345 characters.
            ' Shorter text throws here, after TextBox1 has already been updated but before
            ' popblock changes.
            TextBox3.Text = TextBox2.Text.Substring(325, 20)
            ' Int converts the trimmed text to a number. Text that is not numeric throws, which
            ' skips compareblock and keeps the old popblock.
            popblock = Int(Trim(TextBox1.Text))
            compareblock()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the load steps, but calls Refresh first so the current page is fetched again before
    ''' its text is read. Every failure is reported by message box, so an unattended failing page
    ''' raises a box on each tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Try
            WebBrowser1.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Do Until WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop

        Try
            TextBox2.Text = GetWebBrowserText()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            TextBox1.Text = TextBox2.Text.Substring(320, 6)
            TextBox3.Text = TextBox2.Text.Substring(325, 20)
            popblock = Int(Trim(TextBox1.Text))
            compareblock()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Forces a full garbage collection at the end of every refresh cycle.
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Any change of the box, including an attempt to clear it, enables the timer, and the timer is
    ''' never disabled in this form.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs the same refresh, extract and check steps as a timer tick, on demand.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            WebBrowser1.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Do Until WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop

        Try
            TextBox2.Text = GetWebBrowserText()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            TextBox1.Text = TextBox2.Text.Substring(320, 6)
            TextBox3.Text = TextBox2.Text.Substring(325, 20)
            popblock = Int(Trim(TextBox1.Text))
            compareblock()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        GC.Collect()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        MsgBox("Should warn you with a Message Box" & vbCrLf & "approx. 500 Blocks before the Epic Block comes avail." & vbCrLf & vbCrLf & "Refreshes every 5 minute automaticly.")
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        MsgBox("Try to start the Popcoin Wallet in generate mode if Epic comes nearly avail." & vbCrLf & vbCrLf & "This will push your CPU to use 100% power for" & vbCrLf & "solomining using the Popcoin Wallet." & vbCrLf & vbCrLf & "You should close and restart your Wallet regular after the Epic POP Block." & vbCrLf & vbCrLf & "This Option might only work if this reminder tool is" & vbCrLf & "in the same folder like your ""Popcoin-qt.exe"" wallet utility," & vbCrLf & "and the Popcoin Wallet is not already running.")
    End Sub

    ''' <summary>
    ''' Enables the timer and starts the wallet executable with the -gen argument, looked up by
    ''' relative name. Any failure to start is swallowed without a message.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Timer1.Enabled = True
        Try
            System.Diagnostics.Process.Start("popcoin-qt.exe", "-gen")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        MsgBox("Will start a Batchscript called ""001.bat"" in the same folder like this tool.")
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        MsgBox("Will start a Batchscript called ""002.bat"" in the same folder like this tool.")
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        MsgBox("Try to start the Popcoin Wallet if present in same folder." & vbCrLf & "In regular mode." & vbCrLf & vbCrLf & "If you want to start the Generation Mode using the Wallet" & vbCrLf & "without a Pool or Script you can always go" & vbCrLf & "into Help / Debug / Console and enter ""setgenerate true""" & vbCrLf & "to mine without knowledge." & vbCrLf & vbCrLf & "But remember - this is using 100% CPU Power and makes " & vbCrLf & "only sense while the EPIC Block! (in my humble opinion).")
    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        ' Opens the address through the shell's default handler.
        System.Diagnostics.Process.Start("http://www.popularcoin.org")
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        MsgBox("This small tool is a beta testversion." & vbCrLf & vbCrLf & "You can use it if you like, but remember that you do" & vbCrLf & "this at your own risk." & vbCrLf & vbCrLf & "I dont garantee it's working always correctly." & vbCrLf & vbCrLf & "If you like take a look at the sourcecode in the readme and make" & vbCrLf & "your own and/or better reminder :)" & vbCrLf & vbCrLf & "Have fun, Tom.R" & vbCrLf & vbCrLf & "Popcoin: QExampleDonationAddress0000000000")
    End Sub

    ''' <summary>
    ''' The relative name is resolved from the process's working directory. Any failure to start,
    ''' whatever its cause, is reported as the file not being found.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Try
            System.Diagnostics.Process.Start("001.bat")
        Catch ex As Exception
            MsgBox("Batchfile ""001.bat"" not found..", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Try
            System.Diagnostics.Process.Start("002.bat")
        Catch ex As Exception
            MsgBox("Batchfile ""002.bat"" not found..", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the wallet without arguments. Failure handling matches the batch-file buttons.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Try
            System.Diagnostics.Process.Start("popcoin-qt.exe")
        Catch ex As Exception
            MsgBox("""Popcoin-QT.exe"" not found..", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub CheckBox2_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckStateChanged
        ' Once ticked, this box cannot be cleared. A click that clears it ticks it again at once,
        ' and each of the two changes starts the wallet once more.
        CheckBox2.Checked = True
    End Sub

    Private Sub CheckBox1_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' Setting Checked to True while it is already True raises no further event. A click that
        ' clears the box therefore causes exactly one re-tick, and the CheckedChanged handler
        ' enables the timer for both changes.
        CheckBox1.Checked = True
    End Sub
End Class
