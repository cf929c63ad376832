Imports Microsoft.Win32

''' <summary>
''' Tests of module-level helpers on SamHistoryWiper and of TimeSpanUtility, each checked against
''' fixed inputs and their expected text or value.
''' </summary>
Public Class ModuleTests
    <Fact>
    Public Sub GetInGMKNamesTheUnitOfEachRange()
        ' Below 1024 the value stays in bytes, so 1023 reads "1023 byte"; 1536 / 1024 = 1.5 gives
        ' KB, and the expected text is built with &, so its decimal separator follows the current
        ' culture.
        Assert.Equal("0 byte", SamHistoryWiper.getInGMK(0L))
        Assert.Equal("1023 byte", SamHistoryWiper.getInGMK(1023L))
        Assert.Equal(1.5 & " KB", SamHistoryWiper.getInGMK(1536L))
        ' 1048576 is 1024 * 1024, a whole MB, so no decimals show; the GB case is 2.25 * 1024^3.
        Assert.Equal("1 MB", SamHistoryWiper.getInGMK(1048576.0))
        Assert.Equal(2.25 & " GB", SamHistoryWiper.getInGMK(CLng(2.25 * 1073741824)))
    End Sub

    <Fact>
    Public Sub ProfileNamesAreTrimmedAndRefusedWhenBlankOrNotAFileName()
        ' Surrounding spaces are trimmed; a blank or Nothing name, or one holding a path separator
        ' or ?, comes back as the empty string.
        Assert.Equal("Work", SamHistoryWiper.GetnValidateProfileName("  Work "))
        Assert.Equal("", SamHistoryWiper.GetnValidateProfileName("   "))
        Assert.Equal("", SamHistoryWiper.GetnValidateProfileName(Nothing))
        Assert.Equal("", SamHistoryWiper.GetnValidateProfileName("a\b"))
        Assert.Equal("", SamHistoryWiper.GetnValidateProfileName("what?"))
    End Sub

    <Fact>
    Public Sub RunningProcessIsFoundByNameAndAnUnknownNameGivesNothing()
        Dim self As Process = Process.GetCurrentProcess()
        ' The test process itself is running, so looking it up by its own name must give back a
        ' process with the same Id.
        Assert.Equal(self.Id, SamHistoryWiper.getRunningProcess(self.ProcessName).Id)
        ' A GUID in N format makes a name no running process has, and the lookup then returns
        ' Nothing.
        Assert.Null(SamHistoryWiper.getRunningProcess("no-such-process-" & Guid.NewGuid.ToString("N")))
    End Sub

    <Fact>
    Public Sub CurrentProfileIsTheOneNamedUnderTheAppKeyWithItsSchedule()
        freshProgram()
        ' A fresh program starts with Default as the current profile.
        Assert.Equal("Default", SamHistoryWiper.CurrentProfile.profileName)
        Dim work As New ProfileStruct("Work")
        Dim ini As New Org.Mentalis.Files.IniReader(work.profilePath)
        ini.Write("Work", "TimeInterval", "2")
        ini.Write("Work", "TimeType", "Hours")
        ' Once Work's ProfileStruct and file exist, loadCurrentProfile must return Work, with the
        ' path Repository\profile\Work.prf, 2 Hours read as a two-hour Interval, and useShreder
        ' True although it was never written.
        Dim loaded As ProfileStruct = SamHistoryWiper.loadCurrentProfile()
        Assert.Equal("Work", loaded.profileName)
        Assert.Equal(Path.Combine(SamHistoryWiper.Repository, "profile\Work.prf"), loaded.profilePath)
        Assert.Equal(New TimeSpan(2, 0, 0), loaded.Interval)
        Assert.True(loaded.useShreder)
    End Sub

    <Fact>
    Public Sub TimeSpansCountInTheirUnitAndUnknownUnitsInMinutes()
        ' 90 Minutes is 1 h 30 min, and the lowercase singular "day" is also taken as days.
        Assert.Equal(New TimeSpan(1, 30, 0), New TimeSpanUtility(90, "Minutes").getTimeSpan)
        Assert.Equal(New TimeSpan(3, 0, 0, 0), New TimeSpanUtility(3.0, "day").getTimeSpan)
        ' Two hours in milliseconds is 2 * 3600 * 1000 = 7200000.
        Assert.Equal(7200000L, New TimeSpanUtility(2, "Hours").getIntervalInMili)
        ' An unknown unit falls back to minutes, so 4 "fortnights" is four minutes.
        Assert.Equal(New TimeSpan(0, 4, 0), New TimeSpanUtility(4, "fortnights").getTimeSpan)
    End Sub
End Class

''' <summary>
''' Tests of the trial clock kept in the firstRun registry value, of the purchase call, and of the
''' registration splash.
''' </summary>
Public Class TrialTests
    <Fact>
    Public Sub TrialIsOverOnlyAfterItsDaysCountedFromTheFirstRun()
        freshProgram()
        ' The first check on a fresh program must not lock down, and must leave a firstRun value
        ' under the app key.
        Assert.False(SamHistoryWiper.isLockDownStarted())
        Assert.NotEqual("", Registry.CurrentUser.OpenSubKey(SamHistoryWiper.AppRegKey).GetValue("firstRun", ""))
        ' One day past trialDays from firstRun locks down; one day short of it does not.
        setFirstRun(Now.AddDays(-SamHistoryWiper.trialDays - 1))
        Assert.True(SamHistoryWiper.isLockDownStarted())
        setFirstRun(Now.AddDays(-SamHistoryWiper.trialDays + 1))
        Assert.False(SamHistoryWiper.isLockDownStarted())
    End Sub

    Private Sub setFirstRun(ByVal day As Date)
        ' The key is opened writable, since SetValue on a key opened read-only throws; the date
        ' goes in round-trip "o" format.
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(SamHistoryWiper.AppRegKey, True)
            key.SetValue("firstRun", day.ToString("o"))
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseReportsTheStoresAnswer()
        ' purchase returns the store library's PurchaseResult as text: -3 as left, then "0" once
        ' it is set to 0.
        Assert.Equal("-3", SamHistoryWiper.purchase())
        ESELLERATECONTROL365Lib.eSellerClass.PurchaseResult = 0
        Try
            Assert.Equal("0", SamHistoryWiper.purchase())
        Finally
            ' Put back in Finally so tests that run later see -3 again even when the assertion
            ' fails.
            ESELLERATECONTROL365Lib.eSellerClass.PurchaseResult = -3
        End Try
    End Sub

    <Fact>
    Public Sub SplashCountsDownAndActivateShowsTheSerialForm()
        freshProgram()
        Dim main As frmMain = showMainWindow()
        main.showRegistration()
        ' Single fails unless exactly one splash is owned by the main window.
        Dim splash As formSplash = main.OwnedForms.OfType(Of formSplash).Single
        Assert.Contains("trial", splash.rTxtRegisterMsg.Text)
        ' The title gains a "| closing in" countdown while Timer1 runs; waitFor polls until it
        ' shows.
        Assert.True(waitFor(Function() splash.Text.Contains("| closing in")))
        ' Activate shows the serial group and stops Timer1, while the program stays in trial mode.
        splash.ButActivate.PerformClick()
        Assert.True(splash.grpActivate.Visible)
        Assert.False(splash.Timer1.Enabled)
        Assert.True(SamHistoryWiper.TrialMode)
        main.Close()
    End Sub
End Class
