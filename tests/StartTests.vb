Imports winAppZENTEDEX.DefinitionMod

Public Class StartTests
    ''' <summary>The settings at start: IniDataGet, called by the main window's New, writes the default folders.</summary>
    <Fact>
    Public Sub StartWritesDefaultFoldersAndKeepsValidOnes()
        Dim ini = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Ini", "ZENTEDEX_SYSTEM.INI")
        ' Each run gets a fresh folder. Its run subfolder becomes the current directory, and the
        ' default folders are expected one level up, in work itself.
        Dim work = Path.Combine(Path.GetTempPath(), "zentedex-start-" & Guid.NewGuid().ToString("N"))
        Dim run = Path.Combine(work, "run")
        Directory.CreateDirectory(run)
        ' With no ini file present, constructing the main window must write one with the default
        ' folders.
        If File.Exists(ini) Then File.Delete(ini)
        UI.Run(Sub()
                   Directory.SetCurrentDirectory(run)
                   Dim host = New MDI_hostForm()
                   host.Dispose()
               End Sub)
        Dim text = File.ReadAllText(ini)
        Assert.Contains("[KDFCTL]", text)
        Assert.Contains("UNTENPATH=" & work & "\DataBackup", text)
        Assert.Contains("CSVPATH=" & work & "\csvData", text)
        Assert.True(Directory.Exists(Path.Combine(work, "DataBackup")))
        Assert.True(Directory.Exists(Path.Combine(work, "csvData")))

        ' A valid saved folder stays on the next start; an unusable one is replaced.
        Dim kept = Path.Combine(work, "kept")
        ' The kept folder does not exist yet, and Q:\nowhere is the unusable value; IniDataGet is
        ' then called directly on the UI thread.
        File.WriteAllText(ini, "[KDFCTL]" & vbCrLf & "UNTENPATH=" & kept & vbCrLf & "CSVPATH=Q:\nowhere" & vbCrLf)
        UI.Run(Sub() IniDataGet())
        text = File.ReadAllText(ini)
        Assert.Contains("UNTENPATH=" & kept, text)
        ' The unusable CSVPATH falls back to csvData beside the run folder.
        Assert.Contains("CSVPATH=" & work & "\csvData", text)
        Assert.Equal(kept, FolderUnten)
        ' The valid saved folder is created if missing and becomes FolderUnten.
        Assert.True(Directory.Exists(kept))
    End Sub
End Class
