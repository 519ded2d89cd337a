' Keeps a Windows Forms window alive in the notification area. On load it registers the executable
' to run at user logon and minimizes. Minimizing, or a user close, hides the window behind a tray
' icon instead of exiting. A link downloads an executable over FTP, writes it to a fixed path and
' launches it. A menu item ends the program by killing matching processes.
Imports System.Net
Imports Microsoft.Win32.Registry
Imports Microsoft.Win32

Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tool_notificacao.Text = ""
        Dim AppReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
        ' The value name is a path string, and the data is the quoted executable path, so a path
        ' with spaces is read as one command.
        AppReg.SetValue("C:\Programa Lumina\Gerenciador QuareVo.exe", """" & Application.ExecutablePath & """")
        AppReg.Close()

        ' Setting Minimized raises Resize, so startup goes straight to the tray.
        WindowState = FormWindowState.Minimized
    End Sub


    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            NotifyIcon1.Visible = True
            ' Once hidden, double-clicking the tray icon is the only way back.
            Me.Hide()

            NotifyIcon1.BalloonTipText = "O gerenciador continuará por aqui..."
            NotifyIcon1.ShowBalloonTip(5000)
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        NotifyIcon1.Visible = False

    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only user closes are cancelled, so shutdown or Application.Exit still end the program.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.WindowState = FormWindowState.Minimized
            e.Cancel = True
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Tool_notificacao.Text = "Atualizando sistema..."
        Try
            Dim ClienteFtp As New WebClient
            ClienteFtp.Credentials = New NetworkCredential("usuario_ftp", "<FTP_PASSWORD>")
            ' The whole file is held in memory before being written.
            Dim Arquivo() As Byte =
                ClienteFtp.DownloadData("ftp://usuario_ftp@ftp.updates.example/Lumina/UpdateSystem/QuareVo.exe")
            Dim fs As System.IO.FileStream
            ' File.Create overwrites any existing file, and a missing folder throws into the Catch
            ' below.
            fs = System.IO.File.Create("C:\Programa Lumina\Database\QuareVo.exe")
            fs.Write(Arquivo, 0, Arquivo.Length)
            fs.Close()
            Process.Start("C:\Programa Lumina\Database\QuareVo.exe")
            Tool_notificacao.Text = ""
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            ' On failure the status text keeps showing the updating message.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub FecharToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FecharToolStripMenuItem.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub NotifyIcon1_Click(sender As Object, e As EventArgs) Handles NotifyIcon1.Click

    End Sub

    Private Sub FecharGerenciadorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FecharGerenciadorToolStripMenuItem.Click
        Dim nomeProcesso As String

        For Each proc As Process In Process.GetProcesses()

            nomeProcesso = proc.ProcessName

            ' ProcessName has no ".exe", and Contains also matches this process, so the loop kills
            ' this instance too.
            If (nomeProcesso.Contains("Gerenciador QuareVo")) Then
                proc.Kill()
            End If

        Next

    End Sub
End Class
