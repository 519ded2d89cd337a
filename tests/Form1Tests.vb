' The program's jobs (start, restore, Iniciar QuareVo, hide to tray, quit), run under stubs/host.
Public Class Form1Tests
    Implements IDisposable
    ''' <summary>
    ''' Path the manager is expected to download the program to; tests delete it first, so finding
    ''' it afterwards shows that a download happened in that test.
    ''' </summary>
    Const QuareVo = "/Programa Lumina/Database/QuareVo.exe"

    ''' <summary>
    ''' Every form made by ShownForm, so that Dispose also reaches forms that are hidden in the tray
    ''' and no longer on screen.
    ''' </summary>
    ReadOnly shown As New List(Of Form1)

    ' Takes the test's forms off the screen and out of the tray.
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In shown
            f.NotifyIcon1.Visible = False
            f.Dispose()
        Next
        ' Pumps the messages the disposals queued, so they are handled before the next test
        ' starts.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Calls the protected On… method through reflection to raise the event as user input would,
    ''' then pumps messages so work the handlers posted has run before the asserts.
    ''' </summary>
    Shared Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the command directly, without the shell, and blocks until it ends; the tests read 0 as
    ''' success, and pgrep's 1 as no matching process.
    ''' </summary>
    Shared Function Run(command As String, arguments As String) As Integer
        Dim p = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False})
        p.WaitForExit()
        Return p.ExitCode
    End Function

    ' xdotool search --sync can give up early while windows come and go: ask again until one matches, 20 s at most.
    Shared Function WaitForWindow(search As String) As Integer
        ' The loop ends with 0 as soon as xdotool finds a match; timeout ends it with a non-zero
        ' code after 20 s, so callers compare the result with 0.
        Return Run("timeout", "20 sh -c ""until xdotool search " & search & "; do sleep 0.5; done""")
    End Function

    ''' <summary>
    ''' Showing the form runs its start-up logic, and DoEvents lets that finish, including the hide
    ''' to the tray that the start test checks.
    ''' </summary>
    Function ShownForm() As Form1
        Dim f As New Form1
        shown.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact> Sub Start_RegistersRunValueAndGoesToTray()
        Const RunKey = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run", RunValue = "C:\Programa Lumina\Gerenciador QuareVo.exe"
        Using key = Registry.CurrentUser.OpenSubKey(RunKey, True)
            ' False means a missing value raises no error; deleting first shows that this form
            ' writes the value, not an earlier run.
            key.DeleteValue(RunValue, False)
        End Using
        Dim f = ShownForm()
        Assert.Equal("""" & Application.ExecutablePath & """", Registry.CurrentUser.OpenSubKey(RunKey).GetValue(RunValue))
        Assert.False(f.Visible)
        Assert.True(f.NotifyIcon1.Visible)
    End Sub

    <Fact> Sub Restore_DoubleClickOnTrayIconShowsWindow()
        Dim f = ShownForm()
        Raise(f.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.True(f.Visible)
        Assert.Equal(FormWindowState.Normal, f.WindowState)
        Assert.False(f.NotifyIcon1.Visible)
    End Sub

    <Fact> Sub IniciarQuareVo_DownloadsStartsAndGoesBackToTray()
        File.Delete(QuareVo)
        Dim f = ShownForm()
        Raise(f.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0)))
        Assert.True(File.Exists(QuareVo))
        ' pkill returns 0 only if it ended a matching process, which shows the program was
        ' running, and it stops it. The dot in the pattern matches the path's slash.
        Assert.Equal(0, WaitForWindow("--name ^QuareVo$"))
        Assert.Equal(0, Run("pkill", "-f Database.QuareVo.exe"))
        Assert.Equal("", f.Tool_notificacao.Text)
        Assert.False(f.Visible)
    End Sub

    <Fact> Sub IniciarQuareVo_FailedDownloadShowsErrorAndStartsNothing()
        Dim served = Environ("UPDATE_FOLDER") & "/Lumina/UpdateSystem/QuareVo.exe"
        ' With the served file renamed away the download fails; the Finally block renames it back
        ' for later tests.
        File.Move(served, served & ".off")
        File.Delete(QuareVo)
        Dim message As String = Nothing
        ' The error box is modal and would block the click; the timer still ticks during the modal
        ' loop, reads the box's text through reflection and closes it, so Raise can return.
        Dim closer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms
                                        If box.GetType().Name = "MessageBoxForm" Then
                                            message = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
                                            box.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        Try
            Dim f = ShownForm()
            Raise(f.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0)))
            Assert.Contains("550", message)
            Assert.False(File.Exists(QuareVo))
            ' pgrep returns 1 when no process matches, so nothing was started.
            Assert.Equal(1, Run("pgrep", "-f Database.QuareVo.exe"))
        Finally
            closer.Dispose()
            File.Move(served & ".off", served)
        End Try
    End Sub

    <Fact> Sub HideToTray_FecharAndCloseKeepFormAliveAndHidden()
        Dim f = ShownForm()
        ' ShownForm leaves the form in the tray, so it is shown again before each close.
        f.Show() : f.WindowState = FormWindowState.Normal
        f.FecharToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Assert.False(f.Visible)
        f.Show() : f.WindowState = FormWindowState.Normal
        f.Close()
        Application.DoEvents()
        Assert.False(f.Visible)
        Assert.False(f.IsDisposed)
        ' Only the user's close is turned into a hide: a shutdown or logoff may close the manager.
        Dim shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
        Raise(f, "OnFormClosing", shutdown)
        Assert.False(shutdown.Cancel)
    End Sub

    <Fact> Sub Quit_FecharGerenciadorInTrayMenuEndsTheManager()
        ' The manager runs as its own process, because quitting ends that whole process.
        Dim manager = Process.Start(New ProcessStartInfo("mono", """Gerenciador QuareVo.exe""") With {.UseShellExecute = False})
        Assert.Equal(0, WaitForWindow("--pid " & manager.Id))
        ' The only tray icon, at the right end of trayer's bar at the top of the screen; its menu opens beside it.
        ' A click that comes before the icon is in the tray is lost: try again.
        Threading.Thread.Sleep(2000)
        Assert.False(manager.HasExited)
        For attempt = 1 To 5
            ' Escape clears any open menu; the right click lands 14 px from the screen's right
            ' edge and 12 px down, and the menu item is clicked 120 px further left.
            Run("sh", "-c ""eval $(xdotool getdisplaygeometry --shell); xdotool key Escape mousemove $((WIDTH - 14)) 12 click 3 sleep 1 mousemove $((WIDTH - 134)) 24 click 1""")
            If manager.WaitForExit(3000) Then Return
        Next
        ' Captured before the kill, the screen size and visible window names explain why the
        ' clicks missed.
        Dim screen = Process.Start(New ProcessStartInfo("sh", "-c ""xdotool getdisplaygeometry search --onlyvisible --name . getwindowname %@""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        manager.Kill()
        Assert.Fail("Still running; the screen and its windows: " & screen.StandardOutput.ReadToEnd())
    End Sub
End Class
