Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh data folder and registry key for each test, and ways to drive
''' the screens as the program does (showing a control on a form, clicking toolbar buttons).
''' </summary>
Public Module TestHost
    ''' <summary>
    ''' Points the program at a new Repository and AppRegKey, as Main creates them, with the
    ''' current profile loaded from them; logDebug goes to a file in the Repository.
    ''' </summary>
    Public Function freshProgram() As String
        Dim dir As String = newFolder()
        SamHistoryWiper.Repository = dir
        SamHistoryWiper.AppRegKey = "Software\ObvaZoTests\" & Path.GetFileName(dir)
        Registry.CurrentUser.CreateSubKey(SamHistoryWiper.AppRegKey).Close()
        SamHistoryWiper.logDebug = TextWriter.Synchronized(New StreamWriter(Path.Combine(dir, "debug.log"), True) With {.AutoFlush = True})
        SamHistoryWiper.TrialMode = True
        SamHistoryWiper.aShredderData = Nothing
        SamHistoryWiper.CurrentProfile = SamHistoryWiper.loadCurrentProfile()
        Return dir
    End Function

    ''' <summary>
    ''' Two junk items, "Temp files" and "Old logs", in the junk manager's file.
    ''' </summary>
    Public Function addJunkItems() As Org.Mentalis.Files.IniReader
        Dim ini As New Org.Mentalis.Files.IniReader(Path.Combine(SamHistoryWiper.Repository, "prvWstList.dat"))
        ini.Write("id1", "Title", "Temp files")
        ini.Write("id2", "Title", "Old logs")
        Return ini
    End Function

    Public Function newFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "obvazo-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Public Sub writeFile(ByVal path As String, ByVal size As Integer)
        File.WriteAllBytes(path, New Byte(size - 1) {})
    End Sub

    ''' <summary>
    ''' Shows the control on a form of its own, so that its Load runs.
    ''' </summary>
    Public Function showInForm(ByVal ctl As Control) As Form
        Dim frm As New Form With {.Size = New Size(900, 700)}
        frm.Controls.Add(ctl)
        ctl.Dock = DockStyle.Fill
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Clicks the toolbar button with this text, as the user does.
    ''' </summary>
    Public Sub clickToolBar(ByVal bar As ToolBar, ByVal text As String)
        For Each button As ToolBarButton In bar.Buttons
            If button.Text = text Then
                GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, New Object() {New ToolBarButtonClickEventArgs(button)})
                Application.DoEvents()
                Return
            End If
        Next
        Throw New ArgumentException("no button " & text)
    End Sub

    ''' <summary>
    ''' Runs the message loop until the condition holds, for at most the given seconds.
    ''' </summary>
    Public Function waitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition() And Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return condition()
    End Function

    ''' <summary>
    ''' Answers the next modal dialog (a message box or an input box) within ten seconds, as the
    ''' user would: types the text into its text box and closes it with the result. A test calls it
    ''' just before the click that opens the dialog, so that the run never waits on one.
    ''' </summary>
    Public Sub answerDialog(ByVal result As DialogResult, Optional ByVal text As String = "")
        answerDialogs(result, text)
    End Sub

    ''' <summary>
    ''' Answers the next modal dialogs one after the other with the result, typing the given texts
    ''' in turn; it gives up ten seconds after the call.
    ''' </summary>
    Public Sub answerDialogs(ByVal result As DialogResult, ByVal ParamArray texts() As String)
        Dim answers As New Queue(Of String)(texts)
        Dim last As Form = Nothing
        Dim until As Date = Now.AddSeconds(10)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f IsNot last)
                                   If Not IsNothing(dialog) Then
                                       last = dialog
                                       Dim text As String = answers.Dequeue()
                                       For Each box As TextBox In dialog.Controls.OfType(Of TextBox)()
                                           box.Text = text
                                       Next
                                       dialog.DialogResult = result
                                   End If
                                   If answers.Count = 0 Or Now > until Then timer.Dispose()
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' The main window as Main creates it, shown.
    ''' </summary>
    Public Function showMainWindow() As frmMain
        SamHistoryWiper.fMainForm = New frmMain
        SamHistoryWiper.fMainForm.Show()
        Application.DoEvents()
        Return SamHistoryWiper.fMainForm
    End Function
End Module
