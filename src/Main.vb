''' <summary>
''' Switches the desktop window manager between replacement and original copies of dwm.exe and
''' uDWM.dll in system32. On load it makes one-time backups of both files and enables the button for
''' whichever mode is stored under HKCU\Software\W7ABT. Each button stops the UxSms service and
''' takes ownership of both files. It then swaps them, from embedded resources or from the backups,
''' writes HideBlur and the mode, and restarts the service. The show path restores only from the
''' backups made at load.
''' </summary>
Public Class Main
    ''' <summary>
    ''' System32 paths here are built from the machine-level windir value, while the Shell commands
    ''' expand %WINDIR% themselves.
    ''' </summary>
    Dim WD As Object = Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine)
    Dim ScMan As New System.ServiceProcess.ServiceController("UxSms")

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Copied only when absent, so a later run after a hide never overwrites the backup with
        ' the replaced file.
        If My.Computer.FileSystem.FileExists(WD & "\system32\dwm_backup_w7abt.exe") = False Then
            My.Computer.FileSystem.CopyFile(WD & "\system32\dwm.exe", WD & "\system32\dwm_backup_w7abt.exe")
        End If
        If My.Computer.FileSystem.FileExists(WD & "\system32\uDWM_backup_w7abt.dll") = False Then
            My.Computer.FileSystem.CopyFile(WD & "\system32\uDWM.dll", WD & "\system32\uDWM_backup_w7abt.dll")
        End If
        ' The key's default value holds "H" after a hide or "S" after a show; an empty value, as
        ' on a first run, is treated like "S".
        Select Case My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\W7ABT", "", "")
            Case "H"
                bHideBlur.Enabled = False
            Case "S"
                bShowBlur.Enabled = False
            Case ""
                bShowBlur.Enabled = False
        End Select
    End Sub


    Private Sub bHideBlur_Click(sender As Object, e As EventArgs) Handles bHideBlur.Click
        ' Blocks until the service is stopped, so both files are swapped only while it is down.
        ScMan.Stop()
        ScMan.WaitForStatus(System.ServiceProcess.ServiceControllerStatus.Stopped)
        Shell("CMD.EXE /C TAKEOWN /f %WINDIR%\system32\dwm.exe && ICACLS %WINDIR%\system32\dwm.exe /grant administrators:F", AppWinStyle.MinimizedFocus, True)
        Shell("CMD.EXE /C TAKEOWN /f %WINDIR%\system32\uDWM.dll && ICACLS %WINDIR%\system32\uDWM.dll /grant administrators:F", AppWinStyle.MinimizedFocus, True)
        ' Shell waits for CMD, so TAKEOWN and ICACLS have finished here; until they have, the deletes
        ' below can be refused.
        My.Computer.FileSystem.DeleteFile(WD & "\system32\dwm.exe")
        My.Computer.FileSystem.DeleteFile(WD & "\system32\uDWM.dll")
        ' Append is False, so each file is written fresh from the resource bytes.
        My.Computer.FileSystem.WriteAllBytes(WD & "\system32\dwm.exe", My.Resources.dwm, False)
        My.Computer.FileSystem.WriteAllBytes(WD & "\system32\uDWM.dll", My.Resources.udwm, False)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\DWM", "HideBlur", "1", Microsoft.Win32.RegistryValueKind.DWord)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\W7ABT", "", "H")
        ScMan.Start()
        bHideBlur.Enabled = False
        bShowBlur.Enabled = True
    End Sub

    Private Sub bShowBlur_Click(sender As Object, e As EventArgs) Handles bShowBlur.Click
        ScMan.Stop()
        ScMan.WaitForStatus(System.ServiceProcess.ServiceControllerStatus.Stopped)
        Shell("CMD.EXE /C TAKEOWN /f %WINDIR%\system32\dwm.exe && ICACLS %WINDIR%\system32\dwm.exe /grant administrators:F", AppWinStyle.MinimizedFocus, True)
        Shell("CMD.EXE /C TAKEOWN /f %WINDIR%\system32\uDWM.dll && ICACLS %WINDIR%\system32\uDWM.dll /grant administrators:F", AppWinStyle.MinimizedFocus, True)
        My.Computer.FileSystem.DeleteFile(WD & "\system32\dwm.exe")
        My.Computer.FileSystem.DeleteFile(WD & "\system32\uDWM.dll")
        ' Copied rather than moved, so the backups stay available for the next hide.
        My.Computer.FileSystem.CopyFile(WD & "\system32\dwm_backup_w7abt.exe", WD & "\system32\dwm.exe")
        My.Computer.FileSystem.CopyFile(WD & "\system32\uDWM_backup_w7abt.dll", WD & "\system32\uDWM.dll")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\DWM", "HideBlur", "0", Microsoft.Win32.RegistryValueKind.DWord)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\W7ABT", "", "S")
        ' Restarted only after both files and HideBlur are in place.
        ScMan.Start()
        bHideBlur.Enabled = True
        bShowBlur.Enabled = False
    End Sub

    Private Sub lllDeveloper_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lllDeveloper.LinkClicked
        Process.Start("http://www.lantevan.com")
    End Sub
End Class
