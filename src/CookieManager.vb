' Hosts a dockable cookie manager panel with two checked lists: all cookies returned by clsWiper,
' and a retain list that clean tasks leave alone. Entries move between the lists by arrow buttons
' or, when that mode is on, by drag and drop, and addCheckItemsTo does the moving in both
' directions. The host does the storing and docking, because the panel only raises events carrying
' the retain list's items, an undock request or an index.dat path to schedule. A second tab lists
' entries from FirefoxCookieManagerImpl, which is created on first load and reused to delete
' checked entries and rewrite its file.
Imports System.IO
Imports alsarix.CleanUpLibrary

Public Class CookieManager
    Inherits System.Windows.Forms.UserControl
    Implements iDockable

    ''' <summary>
    ''' Created on the first load of the second tab and kept, so deletions act on the same loaded
    ''' set that was listed.
    ''' </summary>
    Private FFCookieManager As FirefoxCookieManagerImpl
    ''' <summary>
    ''' Gates drag starts in both MouseDown handlers; the drag drop toolbar button flips it together
    ''' with each list's AllowDrop.
    ''' </summary>
    Protected enableDrop As Boolean = False
    ''' <summary>
    ''' Carries the retain list's items when saving; storing them is left to the handler.
    ''' </summary>
    Public Event ListPostedEvent(ByVal sender As Object, ByVal cItems As CheckedListBox.ObjectCollection)
    ''' <summary>
    ''' Carries the path of the index.dat entry found by askToCleanIndex.
    ''' </summary>
    Public Event ScheduleCookieIndexCleanUp(ByVal fileIndexName As String)
    Public Event UnDockRequested(ByVal sender As Object, ByVal button As Object) Implements iDockable.UnDockRequested
    Public Event closing(ByVal sender As Object, ByVal coll As Object) Implements iDockable.closing
    Public Event DockRequested As iDockable.DockRequestedEventHandler Implements iDockable.DockRequested
    ''' <summary>
    ''' setEnableStateOfDockButton only acts once this holds a button.
    ''' </summary>
    Dim dockButton As ToolBarButton

    Public Event DataDispatched As iDockable.DataDispatchedEventHandler Implements iDockable.DataDispatched

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The greeting depends on TrialMode as read at construction; later changes to it do not
        ' update the label.
        If SamHistoryWiper.TrialMode Then
            LblMsg.Text = "Cookie Manager is only available to Registered users, please register today to benefit from it."
        Else
            LblMsg.Text = "Welcome to Cookie Manager"
        End If
    End Sub

    ''' <summary>
    ''' Merges entries into the retain list and skips any already present, so passing the same
    ''' collection twice adds nothing the second time. An empty collection leaves the list
    ''' untouched.
    ''' </summary>
    Public Sub set2ndList(ByVal iList As Collection)
        Dim s As String
        If iList.Count > 0 Then
            chkSaveCookies.BeginUpdate()
            For Each s In iList
                If Not chkSaveCookies.Items.Contains(s) Then
                    chkSaveCookies.Items.Add(s)
                End If
            Next
            chkSaveCookies.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Appends entries to the all-cookies list exactly as given: unlike set2ndList it neither skips
    ''' duplicates nor clears existing items.
    ''' </summary>
    Public Sub set1stList(ByVal iList As ICollection)
        Dim s As String
        If iList.Count > 0 Then
            For Each s In iList
                chkCookiesList.Items.Add(s)
            Next
        End If
    End Sub

    Public Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True) Implements iDockable.setEnableStateOfDockButton
        If Not IsNothing(dockButton) Then
            dockButton.Enabled = enabled
        End If
    End Sub

    Private Sub imgButClose_Click()
        RaiseEvent closing(Me, Me.chkSaveCookies.Items)
    End Sub
    ''' <summary>
    ''' Rebuilds the all-cookies list from clsWiper.getCookies. A null or empty result leaves a
    ''' single placeholder line instead. An exception leaves whatever was already added plus an
    ''' error line holding the exception text, which is also logged.
    ''' </summary>
    Public Sub populateCookies()
        Try
            Dim cookieslist() As String
            Dim cw As clsWiper
            cw = New clsWiper
            ' Clearing first means each call replaces the list rather than adding to it.
            Me.chkCookiesList.Items.Clear()
            Me.chkCookiesList.BeginUpdate()
            cookieslist = cw.getCookies()
            If Not IsNothing(cookieslist) AndAlso cookieslist.Length > 0 Then
                Dim s As String
                For Each s In cookieslist
                    Me.chkCookiesList.Items.Add(s)
                Next
            Else
                chkCookiesList.Items.Add("IE Cookies not available.")
            End If
            Me.chkCookiesList.EndUpdate()
            cw = Nothing
        Catch ex As Exception
            Me.chkCookiesList.Items.Add("No Cookies history available. " & ex.ToString)
            ' EndUpdate is repeated here because an exception thrown after BeginUpdate skips the
            ' normal EndUpdate call.
            Me.chkCookiesList.EndUpdate()
            SamHistoryWiper.logDebug.WriteLine(ex.ToString)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Works as the reverse of addCheckItemsTo: the arguments are passed in swapped order, so items
    ''' checked in list2 move back to list1.
    ''' </summary>
    Sub removeCheckItems(ByVal list1 As CheckedListBox, ByVal list2 As CheckedListBox)
        addCheckItemsTo(list2, list1)
    End Sub
    ''' <summary>
    ''' Moves list1's checked items into list2, then removes from list1 every item that list2 now
    ''' holds, checked or not. Example: list1 holds a, b, c with b checked and list2 holds x;
    ''' afterwards list2 holds x, b and list1 holds a, c. If list1 had also held x, x would be
    ''' removed from it too, so no item stays in both lists.
    ''' </summary>
    Sub addCheckItemsTo(ByVal list1 As CheckedListBox, ByVal list2 As CheckedListBox)
        Dim s As String
        For Each s In list1.CheckedItems
            If Not list2.Items.Contains(s) Then
                list2.Items.Add(s)
            End If
        Next
        s = ""
        ' Enumerating list2 while removing from list1 avoids changing the collection being looped
        ' over.
        For Each s In list2.Items
            If list1.Items.Contains(s) Then
                list1.Items.Remove(s)
            End If
        Next
    End Sub
    Private Sub imgButSaveToList_Click() Handles imgButSaveToList.Click
        addCheckItemsTo(chkCookiesList, chkSaveCookies)
    End Sub

    Private Sub ImgbutRemoveFromList_Click() Handles ImgbutRemoveFromList.Click
        removeCheckItems(chkCookiesList, chkSaveCookies)
    End Sub

    Private Sub chkCookiesList_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCookiesList.Enter
        LblMsg.Text = "Click to select each cookie, then click on the right arrow to add to retain list."
    End Sub

    Private Sub chkSaveCookies_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveCookies.Enter
        LblMsg.Text = "Cookies in this list will not be deleted by the clean tasks, click the save icon to save list."
    End Sub

    Private Sub chkCookiesList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCookiesList.GotFocus
        chkCookiesList_Enter(sender, e)
    End Sub

    Private Sub chkSaveCookies_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveCookies.GotFocus
        chkSaveCookies_Enter(sender, e)
    End Sub

    ''' <summary>
    ''' Checked items are first copied into as1, because removing from list1 while enumerating its
    ''' CheckedItems would change that collection mid-loop.
    ''' </summary>
    Protected Sub deleteSelectedCookies(ByVal list1 As CheckedListBox)
        Dim as1 As ArrayList = New ArrayList
        LblMsg.Text = "Deleting selected cookies on request, please wait..."
        Dim s As String
        For Each s In list1.CheckedItems
            as1.Add(s)
        Next
        s = ""
        Dim deleted As Integer = 0
        For Each s In as1
            Try
                ' Each entry is treated as a file path. A failed delete is logged, the entry
                ' stays in the list and is not counted.
                IO.File.Delete(s)
                list1.Items.Remove(s)
                deleted += 1
            Catch ex As Exception
                SamHistoryWiper.logDebug.WriteLine(ex.ToString)
            End Try
        Next
        list1.Refresh()
        ' The count includes only entries whose delete returned without an exception. For example,
        ' three checked entries with one failure shows 2.
        LblMsg.Text = deleted & " cookies were successfully manually deleted..."
        as1.Clear()
        as1 = Nothing
    End Sub

    Private Sub imgButDelete_Click() Handles imgButDelete.Click
        Dim sw As New System.IO.StringWriter
        sw.WriteLine("Are you sure you want to delete the selected cookies?")
        sw.WriteLine("They will be removed from the All cookies list...")
        ' Only a Yes answer proceeds; No leaves both lists as they were.
        If MsgBox(sw.ToString, MsgBoxStyle.YesNo, "Delete Selected cookies") = MsgBoxResult.Yes Then
            deleteSelectedCookies(chkCookiesList)
        End If
    End Sub

    ''' <summary>
    ''' Adds the dragged text to the retain list if it is not already there. It then also moves any
    ''' items checked in the all-cookies list, so one drop can carry more than the dragged item.
    ''' </summary>
    Private Sub chkSaveCookies_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chkSaveCookies.DragDrop
        SamHistoryWiper.logDebug.WriteLine("DragDrop started... for chkSavecookies...")
        If TypeOf sender Is CheckedListBox Then
            ' The item is read back in the Text format, which works because the MouseDown handlers
            ' pass the item string to DoDragDrop.
            If Not chkSaveCookies.Items.Contains(e.Data.GetData("Text")) Then
                chkSaveCookies.Items.Add(e.Data.GetData("Text"))
                chkCookiesList.Items.Remove(e.Data.GetData("Text"))
            End If
            addCheckItemsTo(chkCookiesList, chkSaveCookies)
        End If
    End Sub

    Private Sub chkSaveCookies_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chkSaveCookies.DragEnter
        SamHistoryWiper.logDebug.WriteLine("Drag enter for chksaveCookies....")
        ' Setting a non-None effect is what lets DragDrop fire for this list.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub chkCookiesList_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chkCookiesList.DragEnter
        SamHistoryWiper.logDebug.WriteLine("Drag started... for chkCookiesList...")
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub chkCookiesList_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles chkCookiesList.GiveFeedback
    End Sub

    ''' <summary>
    ''' Starts a drag of the item under the pointer only when drag drop mode is on. IndexFromPoint
    ''' gives -1 when no item is under the point, so clicking empty space starts nothing.
    ''' </summary>
    Private Sub chkCookiesList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkCookiesList.MouseDown
        If Not enableDrop Then Return
        Dim p As Point = New Point(e.X, e.Y)
        Dim _index As Integer
        Dim cb As CheckedListBox = CType(sender, CheckedListBox) 'no need to put selected state, highlighted
        _index = cb.IndexFromPoint(p)
        If _index >= 0 Then
            cb.DoDragDrop(cb.Items(_index), DragDropEffects.All)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors chkSaveCookies_DragDrop: the dragged item returns to the all-cookies list, and any
    ''' items checked in the retain list follow it.
    ''' </summary>
    Private Sub chkCookiesList_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chkCookiesList.DragDrop
        If TypeOf sender Is CheckedListBox Then
            If Not chkCookiesList.Items.Contains(e.Data.GetData("Text")) Then
                chkCookiesList.Items.Add(e.Data.GetData("Text"))
                chkSaveCookies.Items.Remove(e.Data.GetData("Text"))
            End If
            addCheckItemsTo(chkSaveCookies, chkCookiesList)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same trial gate and then posts the list, as the save case in
    ''' ToolBar1_ButtonClick does.
    ''' </summary>
    Private Sub ImgButSave_Click()
        If SamHistoryWiper.TrialMode And SamHistoryWiper.isLockDownStarted() Then
            If MsgBox(SamHistoryWiper.getTrialMessage(), MsgBoxStyle.YesNo, "Feature available only in purchase version") = vbYes Then
                SamHistoryWiper.purchase()
            Else
                Return
            End If
        End If

        RaiseEvent ListPostedEvent(Me, Me.chkSaveCookies.Items)
    End Sub

    Private Sub chkSaveCookies_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkSaveCookies.MouseDown
        If Not enableDrop Then Return
        Dim p As Point = New Point(e.X, e.Y)
        Dim _index As Integer
        Dim cb As CheckedListBox = CType(sender, CheckedListBox) 'no need to put selected state, highlighted
        _index = cb.IndexFromPoint(p)
        If _index >= 0 Then
            cb.DoDragDrop(cb.Items(_index), DragDropEffects.All)
        End If
    End Sub

    ''' <summary>
    ''' Removes the second tab from the tab control on load, so it is not offered.
    ''' </summary>
    Private Sub CookieManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TabFirefox.Hide()
        TabControl1.TabPages.Remove(TabFirefox)
    End Sub

    Protected Function askToCleanIndex() As Boolean
        ' The result is True only when an index.dat entry was scheduled. Only the first path
        ' ending in index.dat is scheduled.
        Dim ok As Boolean = False, cookiesList() As String, cw As clsWiper, Sres As String
        Try
            cw = New clsWiper
            cookiesList = cw.getCookies(True)
            If Not IsNothing(cookiesList) Then
                For Each Sres In cookiesList
                    ' The suffix test is case-sensitive, so a path ending in INDEX.DAT is not
                    ' matched.
                    If Sres.EndsWith("index.dat") Then
                        RaiseEvent ScheduleCookieIndexCleanUp(Sres)
                        ok = True
                        SamHistoryWiper.logDebug.WriteLine("in askToCleanIndex, cookie clean scheduled " & Sres)
                        Exit For
                    End If
                Next
            End If
        Catch en As NullReferenceException
            SamHistoryWiper.logDebug.WriteLine("in askToCleanIndex... " & en.ToString)
            ok = False
        End Try
        Return ok
    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Matching on the lower-cased button text makes each case independent of the caption's
        ' capitalisation. A button whose text matches no case does nothing.
        Select Case LCase(e.Button.Text)
            Case "save" 'time to save to disk
                ' In trial lockdown, a Yes runs purchase and then still posts the list; No returns
                ' without posting.
                If SamHistoryWiper.TrialMode And SamHistoryWiper.isLockDownStarted() Then
                    If MsgBox(SamHistoryWiper.getTrialMessage(), MsgBoxStyle.YesNo, "Feature available only in purchase version") = vbYes Then
                        SamHistoryWiper.purchase()
                    Else
                        Return
                    End If
                End If
                RaiseEvent ListPostedEvent(Me, Me.chkSaveCookies.Items)
            Case "clean index.dat"
                ' Scheduling requires the named service to be installed. On success the button is
                ' disabled, so this panel cannot schedule the same index.dat twice.
                If SamHistoryWiper.checkService("Obvazo Gold Service") Then
                    If askToCleanIndex() Then
                        LblMsg.Text = "Index.dat for the cookies folder is scheduled for clean up by " & SamHistoryWiper.productName
                        e.Button.Enabled = False
                    Else
                        LblMsg.Text = "Unable to schedule cleaning of index.dat... not found..."
                    End If
                Else
                    LblMsg.Text = "Obvazo Gold Service not installed, can not schedule cleaning."
                End If
            Case "drag drop"
                ' Each press flips both lists' AllowDrop and enableDrop, so the mode alternates
                ' with every click.
                chkCookiesList.AllowDrop = Not chkCookiesList.AllowDrop
                chkSaveCookies.AllowDrop = Not chkSaveCookies.AllowDrop
                enableDrop = Not enableDrop
                If enableDrop Then
                    LblMsg.Text = "When Drag and drop is enabled, please double click to select a cookie"
                Else
                    LblMsg.Text = "Single click to select cookies, then click on the right arrow"
                End If
            Case "undock"
                RaiseEvent UnDockRequested(Me, e.Button)
            Case "close"
                RaiseEvent closing(Me, Me.chkSaveCookies.Items)
        End Select
    End Sub

    Private Sub chkCookiesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCookiesList.SelectedIndexChanged
        ' SelectedItem is converted to String for the label; with nothing selected the label
        ' becomes empty.
        LblMsg.Text = chkCookiesList.SelectedItem
    End Sub

    Private Sub chkSaveCookies_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveCookies.SelectedIndexChanged
        LblMsg.Text = chkSaveCookies.SelectedItem
    End Sub

    Private Sub pnCaption_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnCaption.GotFocus
        pnCaption.Active = True
    End Sub

    Private Sub pnCaption_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnCaption.LostFocus
        pnCaption.Active = False
    End Sub
    ''' <summary>
    ''' Hovering over the panel highlights its caption in the same way that caption focus does.
    ''' </summary>
    Private Sub CookieManager_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        pnCaption.Active = True
    End Sub

    Private Sub CookieManager_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        pnCaption.Active = False
    End Sub
    ''' <summary>
    ''' Raises the same closing event as the close button and passes the retain list's items, so the
    ''' host receives them on either path.
    ''' </summary>
    Public Sub closeRequested() Implements iDockable.closeRequested
        RaiseEvent closing(Me, Me.chkSaveCookies.Items)
    End Sub
    Public Function getTitle() As String Implements iDockable.getTitle
        Return "SpaceGuard's Cookie Manager Tool"
    End Function

    ''' <summary>
    ''' Cookies for this tab are reloaded each time it is selected, so the list matches the file at
    ''' that moment.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If Me.TabControl1.SelectedTab Is Me.TabFirefox Then
            loadFirefoxCookiesInChkBoxList()
        End If
    End Sub

    Protected Sub loadFirefoxCookiesInChkBoxList()
        ' The manager is created once and reused, but loadCookies runs on every call.
        If IsNothing(Me.FFCookieManager) Then Me.FFCookieManager = New FirefoxCookieManagerImpl
        Me.FFCookieManager.loadCookies()
        Dim fflist As List(Of String), sCookie As String
        fflist = Me.FFCookieManager.getOrgCookiesList()
        Me.chkFFCookies.Items.Clear()
        If Not IsNothing(fflist) AndAlso fflist.Count > 0 Then
            Me.chkFFCookies.BeginUpdate()
            For Each sCookie In fflist
                ' Lines starting with # are skipped before trimming, so a # preceded by spaces is
                ' kept as an entry. Blank lines are skipped after trimming.
                If sCookie.StartsWith("#") Then
                    Continue For
                Else
                    sCookie = sCookie.Trim()
                    If sCookie = "" Then Continue For
                    Me.chkFFCookies.Items.Add(sCookie)
                End If
            Next
            Me.chkFFCookies.EndUpdate()
        Else
            ' A null or empty result shows a placeholder. A list holding only comments or blanks
            ' leaves the box empty instead.
            chkFFCookies.Items.Add("There is no Firefox cookie...")
        End If
    End Sub

    Private Sub tlDeleteFFCookies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlDeleteFFCookies.Click
        ' Does nothing until the tab has been loaded once, because FFCookieManager is created
        ' there.
        If Not IsNothing(Me.FFCookieManager) Then
            Dim i As Integer = 0
            For i = 0 To Me.chkFFCookies.CheckedItems.Count - 1
                Me.FFCookieManager.removeCookieRaw(DirectCast(Me.chkFFCookies.CheckedItems.Item(i), String))
            Next
            ' All checked entries are removed first and the file is written once. The list is then
            ' rebuilt from the manager, so it shows what remains.
            Me.FFCookieManager.saveCookieFile()
            loadFirefoxCookiesInChkBoxList()
        End If

    End Sub
End Class
