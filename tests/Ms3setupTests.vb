Imports System.IO
Imports Xunit

' The installer launcher (003_ms3setup): which installers it lists, and running one to its end.
Public Class Ms3setupTests

    <Fact>
    Public Sub CheckInstallItem_ListsOnlyInstallersPresentUnderTheCurrentFolder()
        ' Each test works in a fresh temp folder named by a GUID, so runs don't share it; the
        ' Finally deletes it with its contents.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ms3setup_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "mshake3db"))
        Directory.CreateDirectory(Path.Combine(dir, "NetHASPLM"))
        File.WriteAllText(Path.Combine(dir, "mshake3db", "setup.exe"), "")
        File.WriteAllText(Path.Combine(dir, "NetHASPLM", "lmsetup.exe"), "")
        ' The current directory is process-wide, and the launcher finds installers relative to it,
        ' so it is saved here and put back before the folder is deleted.
        Dim cwd As String = Directory.GetCurrentDirectory()
        Try
            Directory.SetCurrentDirectory(dir)
            ms3setup.SetItem()
            ms3setup.CheckInstallItem()
        Finally
            Directory.SetCurrentDirectory(cwd)
            Directory.Delete(dir, True)
        End Try
        ' Only the second and fifth installers (in the next test's order) exist, so instNm is 2
        ' and bln is True at indexes 1 and 4.
        Assert.Equal(2, ms3setup.iItm.instNm)
        Assert.Equal({False, True, False, False, True}, ms3setup.iItm.bln)
    End Sub

    <Fact>
    Public Sub Form_ListsEachOfFiveInstallersPresentOnItsOwnLabel()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ms3setup_" & Guid.NewGuid().ToString("N"))
        ' Each path is written with backslashes: its first part names the folder, and Replace
        ' swaps in the platform's separator.
        For Each exe As String In {"mshake3d\setup.exe", "mshake3db\setup.exe", "ShakeReport\setup.exe", "Hasp\HASPUserSetup.exe", "NetHASPLM\lmsetup.exe"}
            Directory.CreateDirectory(Path.Combine(dir, exe.Split("\"c)(0)))
            File.WriteAllText(Path.Combine(dir, exe.Replace("\"c, Path.DirectorySeparatorChar)), "")
        Next
        Dim cwd As String = Directory.GetCurrentDirectory()
        Try
            Directory.SetCurrentDirectory(dir)
            Using f As New ms3setup.ms3setupForm()
                f.Show()
                Assert.Equal("■ NetHASP ライセンスマネージャ", f.Controls("Label5").Text)
                ' The Tag keeps the relative path with backslashes, whatever the platform.
                Assert.Equal(".\NetHASPLM\lmsetup.exe", f.Controls("Label5").Tag)
            End Using
        Finally
            Directory.SetCurrentDirectory(cwd)
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub RunProgram_WaitsUntilTheInstallerHasExited()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ms3setup_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim script As String = Path.Combine(dir, "setup.sh")
        Dim mark As String = Path.Combine(dir, "done")
        ' The script sleeps a second before it creates the mark, so the mark is missing if
        ' RunProgram returns before the process ends.
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "sleep 1" & vbLf & "touch '" & mark & "'" & vbLf)
        ' The chmod is waited for so the script is executable before it runs.
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Try
            ms3setup.RunProgram(script, ProcessWindowStyle.Normal)
            Assert.True(File.Exists(mark))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
