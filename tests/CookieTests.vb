Imports Microsoft.Win32

''' <summary>
''' Each test starts from freshProgram and points COOKIES at a folder of its own, then drives
''' CookieManager through its toolbar and buttons. The keep list lives on disk as cookies.lst in
''' SamHistoryWiper.Repository.
''' </summary>
Public Class CookieTests
    ''' <summary>
    ''' Opens the delete to the test; the Delete button asks first with a message box.
    ''' </summary>
    Private Class Cookies
        Inherits CookieManager
        ''' <summary>
        ''' deleteSelectedCookies works from the list box it is given, so passing chkCookiesList
        ''' deletes exactly the files checked there.
        ''' </summary>
        Public Sub deleteChecked()
            deleteSelectedCookies(chkCookiesList)
        End Sub
        ''' <summary>
        ''' The Boolean from askToCleanIndex is passed back unchanged, so the test can read it
        ''' directly.
        ''' </summary>
        Public Function cleanIndex() As Boolean
            Return askToCleanIndex()
        End Function
    End Class

    ''' <summary>
    ''' Makes a new folder holding two cookie files and an index.dat. The first test's two-item list
    ''' shows that index.dat is not offered as a cookie.
    ''' </summary>
    Private Function cookieFolder() As String
        Dim dir As String = newFolder()
        For Each name As String In {"user@a.example.txt", "user@b.example.txt", "index.dat"}
            File.WriteAllText(Path.Combine(dir, name), "cookie")
        Next
        ' The variable is set only for this process, which is enough for the manager under test to
        ' read this folder.
        Environment.SetEnvironmentVariable("COOKIES", dir)
        Return dir
    End Function

    ''' <summary>
    ''' Round trip of the keep list: a and then b are moved into it and saved. After a restart, b
    ''' stays kept while a returns to the cookie list.
    ''' </summary>
    <Fact>
    Public Sub KeepListMovesCheckedCookiesBothWaysAndSurvivesARestartAndReopening()
        freshProgram()
        Dim dir As String = cookieFolder()
        Dim main As frmMain = showMainWindow()
        clickToolBar(main.ToolBar1, "Cookie Manager")
        ' The docked tool is the panel's only control, so Controls(0) is the manager just opened.
        Dim cookies As CookieManager = main.DockPanel.Controls(0)
        Dim a As String = Path.Combine(dir, "user@a.example.txt"), b As String = Path.Combine(dir, "user@b.example.txt")
        ' The test does not fix the listing order, so both sides are sorted before comparing;
        ' items are full paths.
        Assert.Equal({a, b}, cookies.chkCookiesList.Items.Cast(Of String).OrderBy(Function(s) s).ToArray)
        cookies.chkCookiesList.SetItemChecked(cookies.chkCookiesList.Items.IndexOf(a), True)
        cookies.imgButSaveToList.PerformClick()
        ' Moving an item takes it out of the cookie list and appends it to the keep list.
        Assert.Equal({a}, cookies.chkSaveCookies.Items.Cast(Of String).ToArray)
        Assert.Equal({b}, cookies.chkCookiesList.Items.Cast(Of String).ToArray)
        ' After the first move only b remains, so it sits at index 0.
        cookies.chkCookiesList.SetItemChecked(0, True)
        cookies.imgButSaveToList.PerformClick()
        ' Save writes the keep list, and Close then swaps the tool for the tip control.
        clickToolBar(cookies.ToolBar1, "Save")
        clickToolBar(cookies.ToolBar1, "Close")
        Assert.IsType(Of ctlShowTip)(main.DockPanel.Controls(0))
        main.Close()

        ' After a restart the kept cookies stand in the keep list alone; moving one back keeps the other.
        main = showMainWindow()
        clickToolBar(main.ToolBar1, "Cookie Manager")
        cookies = main.DockPanel.Controls(0)
        ' The keep list comes back in the order the moves were made, a then b.
        Assert.Equal({a, b}, cookies.chkSaveCookies.Items.Cast(Of String).ToArray)
        ' Both files still exist, but kept cookies are not shown in the cookie list, so it is
        ' empty.
        Assert.Empty(cookies.chkCookiesList.Items)
        cookies.chkSaveCookies.SetItemChecked(0, True)
        ' Removing a changes only the lists in memory; the file is not written at this point.
        cookies.ImgbutRemoveFromList.PerformClick()
        Assert.Equal({b}, cookies.chkSaveCookies.Items.Cast(Of String).ToArray)
        ' Opening the tool again closes, and so saves, the open one before the list is read.
        clickToolBar(main.ToolBar1, "Cookie Manager")
        cookies = main.DockPanel.Controls(0)
        ' b is still kept, a is listed again, and the file holds b's path alone, one path per
        ' line.
        Assert.Equal({b}, cookies.chkSaveCookies.Items.Cast(Of String).ToArray)
        Assert.Equal({a}, cookies.chkCookiesList.Items.Cast(Of String).ToArray)
        Assert.Equal({b}, File.ReadAllLines(Path.Combine(SamHistoryWiper.Repository, "cookies.lst")))
        main.Close()
    End Sub

    ''' <summary>
    ''' A program past its trial still lets the user move a cookie into the keep list, but closing
    ''' the tool leaves no cookies.lst behind.
    ''' </summary>
    <Fact>
    Public Sub OnceTheTrialIsOverClosingTheToolWritesNoKeepList()
        freshProgram()
        ' A firstRun stamp 76 days in the past, stored as round-trip ("o") text, puts the program
        ' past its trial.
        Registry.CurrentUser.CreateSubKey(SamHistoryWiper.AppRegKey).SetValue("firstRun", Now.AddDays(-76).ToString("o"))
        cookieFolder()
        Dim main As frmMain = showMainWindow()
        clickToolBar(main.ToolBar1, "Cookie Manager")
        Dim cookies As CookieManager = main.DockPanel.Controls(0)
        cookies.chkCookiesList.SetItemChecked(0, True)
        cookies.imgButSaveToList.PerformClick()
        ' Closing normally saves the keep list, as the reopening in the first test shows; here it
        ' writes no file.
        clickToolBar(cookies.ToolBar1, "Close")
        Assert.IsType(Of ctlShowTip)(main.DockPanel.Controls(0))
        Assert.False(File.Exists(Path.Combine(SamHistoryWiper.Repository, "cookies.lst")))
        main.Close()
    End Sub

    ''' <summary>
    ''' Works on the Cookies subclass in a plain form rather than in frmMain; the test calls
    ''' populateCookies itself to fill the list.
    ''' </summary>
    <Fact>
    Public Sub DeleteRemovesTheCheckedFilesAndTheToolbarTogglesDragDropAndReportsTheMissingService()
        freshProgram()
        Dim dir As String = cookieFolder()
        Dim cookies As New Cookies
        Dim frm As Form = showInForm(cookies)
        cookies.populateCookies()
        cookies.chkCookiesList.SetItemChecked(0, True)
        ' Item text is the file's full path, so it names the file to look for after the delete.
        Dim doomed As String = cookies.chkCookiesList.Items(0)
        cookies.deleteChecked()
        ' Only the checked file is deleted, and one cookie is still listed; index.dat is left
        ' untouched.
        Assert.False(File.Exists(doomed))
        Assert.Equal(1, cookies.chkCookiesList.Items.Count)
        Assert.True(File.Exists(Path.Combine(dir, "index.dat")))

        ' Drag Drop is a toggle: the first click sets AllowDrop on both lists and the second
        ' clears it.
        clickToolBar(cookies.ToolBar1, "Drag Drop")
        Assert.True(cookies.chkCookiesList.AllowDrop And cookies.chkSaveCookies.AllowDrop)
        clickToolBar(cookies.ToolBar1, "Drag Drop")
        Assert.False(cookies.chkCookiesList.AllowDrop)

        ' With no background service installed, the toolbar command reports that in LblMsg instead
        ' of scheduling a clean.
        clickToolBar(cookies.ToolBar1, "Clean Index.dat")
        Assert.Equal("Obvazo Gold Service not installed, can not schedule cleaning.", cookies.LblMsg.Text)
        ' The index is scheduled only when the cookie folder holds one.
        Assert.True(cookies.cleanIndex())
        ' Without an index.dat in the folder, the answer turns to False.
        File.Delete(Path.Combine(dir, "index.dat"))
        Assert.False(cookies.cleanIndex())
        frm.Close()
    End Sub
End Class
