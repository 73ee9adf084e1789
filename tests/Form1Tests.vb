''' <summary>
''' The reminder's jobs, each through Form1 as the program shows it, with the stand-ins serving it.
''' </summary>
Public Class Form1Tests
    Implements IClassFixture(Of StandIns), IDisposable

    ''' <summary>
    ''' One StandIns serves every test in this class, so each test must leave the chain, the files
    ''' and the forms as the next one expects.
    ''' </summary>
    Private ReadOnly standIns As StandIns

    ''' <summary>
    ''' Runs before each test: the chain is reset to two blocks with 58001 newest, and the output
    ''' files are deleted so that WaitForFile can only find what this test's own clicks wrote.
    ''' </summary>
    Public Sub New(standIns As StandIns)
        Me.standIns = standIns
        standIns.WriteChain("58000 2026-12-15 10:00:00", "58001 2026-12-15 10:01:30")
        For Each name In {"popcoin-qt.log", "001.ran", "002.ran"}
            File.Delete(Path.Combine(standIns.WorkFolder, name))
        Next
    End Sub

    ''' <summary>
    ''' Disposes the forms and the message-box watcher after each test; the next Show starts a new
    ''' watcher.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        standIns.CloseForms()
    End Sub

    ''' <summary>
    ''' The string indexer searches only the form's direct children and gives Nothing for an unknown
    ''' name, so a wrong name fails here with a null reference.
    ''' </summary>
    Private Shared Function Text(form As Form, name As String) As String
        Return form.Controls(name).Text
    End Function

    ''' <summary>
    ''' Reads the form's non-public instance property Timer1 by reflection, because the tests need
    ''' its Enabled state.
    ''' </summary>
    Private Shared Function Timer1(form As Form) As Timer
        Return form.GetType().GetProperty("Timer1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    Private Shared Sub Click(form As Form, name As String)
        CType(form.Controls(name), Button).PerformClick()
    End Sub

    ''' <summary>Clicks a check box as the mouse does; setting Checked in code raises no CheckStateChanged under Mono.</summary>
    Private Shared Sub Click(box As CheckBox)
        GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs the refresh on a chain with no blocks, whose page is too short to read, which must show the
    ''' error; then appends a block to the chain, runs it again and checks that the form shows that block.
    ''' </summary>
    Private Sub ShowsAnAppendedBlockAfter(form As Form, refresh As Action)
        ' With no blocks, the page holds only the heading and header row, so exactly one message
        ' box is expected.
        standIns.WriteChain()
        Assert.Single(standIns.Boxes(refresh))
        ' WriteAllLines ends the last line with a newline, so the appended block becomes its own
        ' line and the newest one, 58002.
        standIns.WriteChain("58001 2026-12-15 10:01:30")
        File.AppendAllText(standIns.ChainFile, "58002 2026-12-15 10:03:05" & vbLf)
        ' The explorer reads the file again at each request, so this refresh sees 58002 without a
        ' restart and shows no box.
        Assert.Empty(standIns.Boxes(refresh))
        Assert.Equal("58002", Text(form, "TextBox1").Trim())
        Assert.Equal("2026-12-15 10:03:05", Text(form, "TextBox3").Trim())
    End Sub

    <Fact>
    Public Sub Start_ShowsTheNewestBlockAndItsTime()
        Dim form = standIns.Show()
        Assert.Equal("58001", Text(form, "TextBox1").Trim())
        Assert.Equal("2026-12-15 10:01:30", Text(form, "TextBox3").Trim())
        standIns.WriteChain()
        ' Form is reassigned so that the check below is on the form shown with the empty chain,
        ' which must stay visible after its one box.
        Assert.Single(standIns.Boxes(Sub() form = standIns.Show()))
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub ManualRefresh_ShowsAnAppendedBlock()
        Dim form = standIns.Show()
        ShowsAnAppendedBlockAfter(form, Sub() Click(form, "Button1"))
    End Sub

    <Fact>
    Public Sub EpicBlockWarning_TurnsTheTimerOnForGood_AndEachTickRefreshes()
        Dim form = standIns.Show()
        Dim box = CType(form.Controls("CheckBox1"), CheckBox)
        ' The timer stays off until the box is clicked, and a second click neither unticks the box
        ' nor stops the timer.
        Assert.False(Timer1(form).Enabled)
        Click(box)
        Assert.True(Timer1(form).Enabled)
        Click(box)
        Assert.True(box.Checked)
        Assert.True(Timer1(form).Enabled)
        ' Calls Timer.OnTick by reflection so that the Tick handlers run at once instead of after
        ' the interval.
        ShowsAnAppendedBlockAfter(form, Sub() GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Timer1(form), {EventArgs.Empty}))
    End Sub

    <Fact>
    Public Sub StartWalletGen_RunsTheWalletWithGen_StaysTicked_AndTurnsTheTimerOn()
        Dim form = standIns.Show()
        Dim box = CType(form.Controls("CheckBox2"), CheckBox)
        Click(box)
        ' The log line is the arguments joined by spaces plus a newline, so this text means
        ' exactly one argument, -gen.
        Assert.Equal("-gen" & Environment.NewLine, standIns.WaitForFile("popcoin-qt.log"))
        Assert.True(Timer1(form).Enabled)
        Click(box)
        Assert.True(box.Checked)
    End Sub

    <Fact>
    Public Sub MineScripts_RunTheirBatchfiles_OrSayWhichIsMissing()
        Dim form = standIns.Show()
        For Each job In {("Button4", "001"), ("Button5", "002")}
            Dim script = Path.Combine(standIns.WorkFolder, job.Item2 & ".bat")
            File.Delete(script)
            ' The script's name and the two dots are part of the exact text expected.
            Assert.Equal({"Batchfile """ & job.Item2 & ".bat"" not found.."}, standIns.Boxes(Sub() Click(form, job.Item1)))
            ' A shell script with a shebang, made executable, runs here under the .bat name; it
            ' writes its .ran file relative to the directory it starts in.
            File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ran > " & job.Item2 & ".ran" & vbLf)
            Process.Start("chmod", "+x " & script).WaitForExit()
            Assert.Empty(standIns.Boxes(Sub() Click(form, job.Item1)))
            Assert.Equal("ran" & vbLf, standIns.WaitForFile(job.Item2 & ".ran"))
        Next
    End Sub

    <Fact>
    Public Sub PopcoinWallet_RunsTheWallet_OrSaysItIsMissing()
        Dim form = standIns.Show()
        Assert.Empty(standIns.Boxes(Sub() Click(form, "Button9")))
        Assert.Equal(Environment.NewLine, standIns.WaitForFile("popcoin-qt.log"))
        Dim wallet = Path.Combine(standIns.WorkFolder, "popcoin-qt.exe")
        ' The wallet is moved back in Finally, so that later tests still find it even if the
        ' assertion fails.
        File.Move(wallet, wallet & ".away")
        Try
            Assert.Equal({"""Popcoin-QT.exe"" not found.."}, standIns.Boxes(Sub() Click(form, "Button9")))
        Finally
            File.Move(wallet & ".away", wallet)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAndInfoButtons_EachShowTheirText()
        Dim form = standIns.Show()
        Dim starts = {("Button2", "Should warn you with a Message Box"), ("Button3", "Try to start the Popcoin Wallet in generate mode"),
                      ("Button6", "Will start a Batchscript called ""001.bat"""), ("Button7", "Will start a Batchscript called ""002.bat"""),
                      ("Button8", "Try to start the Popcoin Wallet if present"), ("Button10", "This small tool is a beta testversion.")}
        For Each help In starts
            Dim texts = standIns.Boxes(Sub() Click(form, help.Item1))
            Assert.Single(texts)
            Assert.StartsWith(help.Item2, texts(0))
        Next
    End Sub

    <Fact>
    Public Sub EpicWarning_ComesOnlyOneTo499BlocksBeforeAnEpicBlock()
        Dim form = standIns.Show()
        ' 59600 expects " 400", because 60000 - 59600 = 400; the number keeps a leading space,
        ' hence two spaces after the colon.
        Dim cases As New List(Of (Integer, String)) From {(59600, " 400"), (65000, Nothing)}
        For epicBlock = 60000 To 100000 Step 10000
            ' For each epic block from 60000 to 100000, 500 blocks before it and the epic block
            ' itself give no warning.
            cases.AddRange({(epicBlock - 500, Nothing), (epicBlock - 499, " 499"), (epicBlock - 1, " 1"), (epicBlock, Nothing)})
        Next
        For Each epic In cases
            standIns.WriteChain(epic.Item1 & " 2026-12-15 11:00:00")
            Dim expected = If(epic.Item2 Is Nothing, {}, {"Epic Pop Warning: " & epic.Item2 & " Blocks to go.."})
            Assert.Equal(expected, standIns.Boxes(Sub() Click(form, "Button1")))
        Next
        standIns.WriteChain("59600 2026-12-15 11:00:00")
        ' Showing a new form warns as well, since showing runs the same check at start.
        Assert.Equal({"Epic Pop Warning:  400 Blocks to go.."}, standIns.Boxes(Sub() standIns.Show()))
    End Sub
End Class
