''' <summary>
''' Drives CtlShredderMain through the subclass Shredder, which calls its protected folder wipe,
''' file wipe and folder add directly. Wiping removes each checked file and the files lying directly
''' in a checked folder, leaves files in subfolders, and logs the pass count to debug.log in the
''' directory freshProgram returns. A file held open with FileShare.None survives, and the bottom
''' panel counts its folder. A folder inside the Windows folder named by windir is refused, and the
''' options popup keeps its values between openings and raises the pass count to three.
''' </summary>
Public Class ShredderTests
    ''' <summary>
    ''' Opens the wipes to the test; the Shred button asks first with a message box.
    ''' </summary>
    Private Class Shredder
        Inherits CtlShredderMain
        ''' <summary>
        ''' Folders are wiped before the file list, both in one call.
        ''' </summary>
        Public Sub shred()
            wipeFolders()
            wipeFiles()
        End Sub
        Public Sub shredFolders()
            wipeFolders()
        End Sub
        Public Sub addFolder()
            addFolders()
        End Sub
    End Class

    <Fact>
    Public Sub ShredWipesCheckedFilesAndTheFilesDirectlyInCheckedFolders()
        Dim dir As String = freshProgram()
        Dim work As String = newFolder()
        Dim kept As String = Path.Combine(work, "kept.txt"), wiped As String = Path.Combine(work, "wiped.txt")
        File.WriteAllText(kept, "keep me")
        File.WriteAllText(wiped, "secret")
        Dim folder As String = Path.Combine(work, "folder")
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        writeFile(Path.Combine(folder, "a.bin"), 70000)
        writeFile(Path.Combine(folder, "sub", "deeper.bin"), 10)
        Dim shredder As New Shredder
        Dim frm As Form = showInForm(shredder)
        shredder.ChkFileList.Items.AddRange({kept, wiped})
        ' Index 1 is wiped.txt, so kept.txt stays unchecked and must survive.
        shredder.ChkFileList.SetItemChecked(1, True)
        shredder.chkFolderList.Items.Add(folder)
        shredder.chkFolderList.SetItemChecked(0, True)
        shredder.shred()
        Assert.True(File.Exists(kept))
        Assert.False(File.Exists(wiped))
        Assert.False(File.Exists(Path.Combine(folder, "a.bin")))
        Assert.True(File.Exists(Path.Combine(folder, "sub", "deeper.bin")))
        ' With no options set the log reports one pass.
        Assert.Contains("in 1 passes", File.ReadAllText(Path.Combine(dir, "debug.log")))

        ' A folder whose file can't be shredded is reported.
        Dim locked As String = Path.Combine(folder, "locked.bin")
        writeFile(locked, 10)
        ' FileShare.None keeps the shredder from opening the file until the Using block ends.
        Using hold As New FileStream(locked, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            shredder.shredFolders()
        End Using
        Assert.True(File.Exists(locked))
        ' The message counts folders, not files.
        Assert.Equal("1 folder(s) kept files that could not be shredded.", shredder.PanelBottom.Controls.OfType(Of Label).Single.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub AFolderInsideTheWindowsFolderIsRefused()
        freshProgram()
        Dim windir As String = Path.Combine(newFolder(), "Windows")
        Directory.CreateDirectory(Path.Combine(windir, "System32"))
        ' windir points at a temporary folder, so the refusal follows the variable rather than the
        ' real system folder.
        Environment.SetEnvironmentVariable("windir", windir)
        Dim shredder As New Shredder
        Dim frm As Form = showInForm(shredder)
        shredder.FolderBrowserDialog1.SelectedPath = Path.Combine(windir, "System32")
        answerDialogs(DialogResult.OK, "", "")
        shredder.addFolder()
        Assert.Empty(shredder.chkFolderList.Items)
        frm.Close()
    End Sub

    <Fact>
    Public Sub OptionsPanelOpensAboveItsButtonKeepsItsValuesAndTurnsOnThreePasses()
        Dim dir As String = freshProgram()
        Dim shredder As New Shredder
        Dim frm As Form = showInForm(shredder)
        Dim first As String = Path.Combine(newFolder(), "first.txt")
        writeFile(first, 10)
        shredder.ChkFileList.Items.Add(first, True)
        shredder.shred()
        shredder.ButShredOpt.PerformClick()
        Dim popup As frmPopup = Application.OpenForms.OfType(Of frmPopup).Last
        ' Button bounds are relative to PanelButtons, so they are turned into screen coordinates
        ' before being compared with the popup's bottom.
        Assert.True(popup.Bottom <= shredder.PanelButtons.RectangleToScreen(shredder.ButShredOpt.Bounds).Top)
        Dim panel As ctlShreddrerPanel = popup.Controls(0)
        panel.TrackBar1.Value = 3
        panel.ChkTurnOn.Checked = True
        ' Closing and reopening the popup must show the track bar and check box as they were left.
        popup.Close()
        shredder.ButShredOpt.PerformClick()
        panel = Application.OpenForms.OfType(Of frmPopup).Last.Controls(0)
        Assert.True(panel.ChkTurnOn.Checked)
        Assert.Equal(3, panel.TrackBar1.Value)

        Dim file As String = Path.Combine(newFolder(), "secret.txt")
        writeFile(file, 10)
        shredder.ChkFileList.Items.Add(file, True)
        shredder.shred()
        Assert.False(IO.File.Exists(file))
        ' With TrackBar1 at 3 and ChkTurnOn checked, the next wipe logs three passes.
        Assert.Contains("in 3 passes", IO.File.ReadAllText(Path.Combine(dir, "debug.log")))
        frm.Close()
    End Sub
End Class
