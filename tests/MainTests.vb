' Drives the real form on the stand-in /system32 (MONO_IOMAP=all) and Mono's registry.
Public Class MainTests
    ''' <summary>
    ''' Each test resets the files under this folder through Prepare, so tests see only the contents
    ''' written here and never those left by an earlier test.
    ''' </summary>
    Const Sys As String = "/system32/"
    Const StateKey As String = "HKEY_CURRENT_USER\Software\W7ABT"
    Const DwmKey As String = "HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\DWM"

    ' Fresh stand-in system files without backups, no DWM value, and the saved value (Nothing: no key).
    Private Shared Sub Prepare(state As String)
        Directory.CreateDirectory(Sys)
        ' Both system files get known text and both backups are removed, so the backups checked
        ' later can only come from the form's own startup.
        File.WriteAllText(Sys & "dwm.exe", "original dwm")
        File.WriteAllText(Sys & "uDWM.dll", "original udwm")
        File.Delete(Sys & "dwm_backup_w7abt.exe")
        File.Delete(Sys & "uDWM_backup_w7abt.dll")
        ' With False, a missing key raises no error, so a fresh machine and a used one start the
        ' same.
        Registry.CurrentUser.DeleteSubKey("Software\W7ABT", False)
        Registry.CurrentUser.DeleteSubKey("SOFTWARE\Microsoft\Windows\DWM", False)
        ' Registry.SetValue creates the key if needed; the empty name sets its default value,
        ' which the form reads as the saved state.
        If state IsNot Nothing Then Registry.SetValue(StateKey, "", state)
    End Sub

    Private Shared Function Start() As Main
        Dim form As New Main()
        ' Showing the form runs its startup work: the backups and the button states that the tests
        ' check.
        form.Show()
        Return form
    End Function

    Private Shared Function Button(form As Main, name As String) As Button
        Return CType(form.Controls(name), Button)
    End Function

    Private Shared Function Bundled(name As String) As Byte()
        ' These are the resource bytes the form should install, so each file can be compared byte
        ' for byte.
        Return CType(New ResourceManager("W7ABT.Resources", GetType(Main).Assembly).GetObject(name), Byte())
    End Function

    <Fact>
    Public Sub StartBacksUpTheFilesOnce()
        Prepare(Nothing)
        Start().Close()
        Assert.Equal("original dwm", File.ReadAllText(Sys & "dwm_backup_w7abt.exe"))
        Assert.Equal("original udwm", File.ReadAllText(Sys & "uDWM_backup_w7abt.dll"))

        ' The second start sees changed files but existing backups, and must keep the first
        ' copies; backups are made only when absent.
        File.WriteAllText(Sys & "dwm.exe", "changed dwm")
        File.WriteAllText(Sys & "uDWM.dll", "changed udwm")
        Start().Close()
        Assert.Equal("original dwm", File.ReadAllText(Sys & "dwm_backup_w7abt.exe"))
        Assert.Equal("original udwm", File.ReadAllText(Sys & "uDWM_backup_w7abt.dll"))
    End Sub

    <Fact>
    Public Sub StartEnablesButtonsBySavedValue()
        ' Each tuple is (saved value, bHideBlur enabled, bShowBlur enabled): "H" allows only show,
        ' "S" or no key allows only hide, and an unknown "X" enables both.
        For Each c In {("H", False, True), ("S", True, False), (Nothing, True, False), ("X", True, True)}
            Prepare(c.Item1)
            Dim form = Start()
            Assert.Equal(c.Item2, Button(form, "bHideBlur").Enabled)
            Assert.Equal(c.Item3, Button(form, "bShowBlur").Enabled)
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub HideBlurInstallsTheBundledFiles()
        Prepare(Nothing)
        Dim form = Start()
        Button(form, "bHideBlur").PerformClick()
        Assert.Equal(Bundled("dwm"), File.ReadAllBytes(Sys & "dwm.exe"))
        Assert.Equal(Bundled("udwm"), File.ReadAllBytes(Sys & "uDWM.dll"))
        Assert.Equal("H", Registry.GetValue(StateKey, "", Nothing))
        Assert.Equal(1, Registry.GetValue(DwmKey, "HideBlur", Nothing))
        Assert.False(Button(form, "bHideBlur").Enabled)
        Assert.True(Button(form, "bShowBlur").Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub ShowBlurRestoresTheBackups()
        Prepare(Nothing)
        Dim form = Start()
        Button(form, "bHideBlur").PerformClick()
        ' The restored files must match the originals that startup backed up, not the bundled
        ' files that Hide wrote.
        Button(form, "bShowBlur").PerformClick()
        Assert.Equal("original dwm", File.ReadAllText(Sys & "dwm.exe"))
        Assert.Equal("original udwm", File.ReadAllText(Sys & "uDWM.dll"))
        Assert.Equal("S", Registry.GetValue(StateKey, "", Nothing))
        Assert.Equal(0, Registry.GetValue(DwmKey, "HideBlur", Nothing))
        Assert.True(Button(form, "bHideBlur").Enabled)
        Assert.False(Button(form, "bShowBlur").Enabled)
        form.Close()
    End Sub

    ' The deletes rest on TAKEOWN and ICACLS having finished, however long they take.
    <Fact>
    Public Sub HideAndShowBlurWaitForSlowCommands()
        Prepare(Nothing)
        File.Delete("/tmp/w7abt-slow-cmd")
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        ' The SlowCmd folder is put first on PATH so its commands are found before any others;
        ' they log one line per run to the file deleted above.
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath("../../../SlowCmd") & ":" & searchPath)
        Try
            Dim form = Start()
            Button(form, "bHideBlur").PerformClick()
            ' The count is read as soon as PerformClick returns, so the click must have waited for
            ' both commands to finish.
            Assert.Equal(2, File.ReadAllLines("/tmp/w7abt-slow-cmd").Length)
            Button(form, "bShowBlur").PerformClick()
            Assert.Equal(4, File.ReadAllLines("/tmp/w7abt-slow-cmd").Length)
            form.Close()
        Finally
            ' PATH is restored even after a failed assertion, so other tests do not pick up the
            ' slow commands.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub
End Class
