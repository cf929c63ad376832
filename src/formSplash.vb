Imports System.Reflection
Imports com.alsarix.toolbox.samToolBox
Imports com.alsarix.toolbox
Public Class formSplash
    ''' <summary>
    ''' publisherID and actID are filled by both parameterised constructors, while eSellerReference
    ''' is filled only by the one without an image; of these, validateSN reads only publisherID,
    ''' which it passes to the activation calls.
    ''' </summary>
    Dim publisherID, eSellerReference, preCertificate, actID, url As String
    ''' <summary>
    ''' Plain-text fallback that loadMessage shows when register.rtf is not found in the startup
    ''' folder.
    ''' </summary>
    Private theMsg As String
    ''' <summary>
    ''' Set once in Load to the form width less 5 pixels.
    ''' </summary>
    Private formSize As Integer
    Private blPanelInitialSize As Integer = 246
    ''' <summary>
    ''' Used as the value name under which the serial number is stored, both through SaveSetting and
    ''' in the registry keys, and handed out by enRegKey so callers can look the stored serial back
    ''' up.
    ''' </summary>
    Private enregistrement As String = "756F666E667375746A6866736F66"
    ''' <summary>
    ''' Becomes True only when a serial number is accepted; callers read it through isSuccess after
    ''' the form has been hidden.
    ''' </summary>
    Private success As Boolean = False
    ''' <summary>
    ''' Countdown consumed by Timer1_Tick, which subtracts one before testing: the first tick shows
    ''' 120, and the form hides on the 121st tick, when the value reaches 0.
    ''' </summary>
    Private TimeToClose As Integer = 121
    ''' <summary>
    ''' Holds the caption captured in Load, so each tick rebuilds the caption from it instead of
    ''' appending another countdown suffix to the previous one.
    ''' </summary>
    Private title As String = ""
    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Constructor used when a background image is supplied; it keeps the message for loadMessage
    ''' and the publisher and activation identifiers.
    ''' </summary>
    Public Sub New(ByVal msg As String, ByVal img As Image, ByVal pubID As String, ByVal ActivationID As String, ByVal ESellerRef As String, ByVal url As String)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set the background image.
        Me.BackgroundImage = img
        theMsg = msg
        publisherID = pubID
        actID = ActivationID
        url = url

        'Add any initialization after the InitializeComponent() call
    End Sub
    ''' <summary>
    ''' Same as the image constructor but without a background image, and it also keeps the seller
    ''' reference.
    ''' </summary>
    Public Sub New(ByVal msg As String, ByVal pubID As String, ByVal ActivationID As String, ByVal ESellerRef As String, ByVal url As String)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        theMsg = msg
        eSellerReference = ESellerRef
        publisherID = pubID
        actID = ActivationID
        url = url
    End Sub

    ''' <summary>
    ''' Prefers a register.rtf file in the application's startup folder; only when that file is
    ''' absent does it fall back to theMsg, and an empty theMsg leaves the box as the designer set
    ''' it. Load errors are swallowed, so a bad file leaves the box unchanged.
    ''' </summary>
    Private Sub loadMessage(ByVal tmsg As String)
        Dim fileName As String
        'loads a RichText file otherwise load the text 
        ' passed to the constructor.
        fileName = Application.StartupPath & "\" & "register.rtf"
        Try
            If System.IO.File.Exists(fileName) Then
                rTxtRegisterMsg.LoadFile(fileName)
            Else
                If theMsg <> "" Then
                    rTxtRegisterMsg.Text = theMsg
                End If
            End If
        Catch ex As Exception
        End Try
        ' Set outside the Try, so the box becomes read-only even when loading the file failed.
        rTxtRegisterMsg.ReadOnly = True


    End Sub
    ''' <summary>
    ''' Runs before the form is first shown: it fills the message box, makes the main group visible,
    ''' and records the width and the designer caption.
    ''' </summary>
    Private Sub formSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            loadMessage(theMsg)
            GrpMain.Visible = True
            logDebug.WriteLine("formSplash: loaded...")
        Catch ex As Exception
            logDebug.WriteLine("in formSplash: " & ex.Message)
        End Try
        formSize = Me.Width() - 5

        ' Captured after the form is loaded, so the countdown in Timer1_Tick always appends to
        ' this original caption.
        Me.title = Me.Text
    End Sub

    Public ReadOnly Property enRegKey() As String
        Get
            Return enregistrement
        End Get
    End Property

    ''' <summary>
    ''' Reads the text box at the time of the call, so it returns whatever was typed, even when
    ''' validation failed.
    ''' </summary>
    Public ReadOnly Property enRegValue() As String
        Get
            Return txtSerialNumber.Text
        End Get
    End Property
    Public ReadOnly Property isSuccess() As Boolean
        Get
            Return success
        End Get
    End Property
    Private Sub toClose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the store target through the shell; if starting it throws, the error is logged and the
    ''' user is shown the address to type by hand instead.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButOnlineStore.Click
        'browse to our online store.
        Try
            System.Diagnostics.Process.Start(store)
            ' Pushes the splash form behind other windows so the newly opened browser is not
            ' hidden under it.
            Me.SendToBack()
        Catch ex As Exception
            logDebug.WriteLine("in formSplash oneline store: " & ex.ToString)
            Dim str As String = "There was an error starting your browser to redirect to our online Store" & vbCrLf
            str = str & "Please use your browser and type this URL to go to our main site " & vbCrLf
            str = str & "http://www.alsarix.com/support.aspx" & vbCrLf
            str = str & "Thank you!"
            MsgBox(str, MsgBoxStyle.Critical, "Error starting web browser")

        End Try

    End Sub
    ''' <summary>
    ''' Only hides the form; the instance stays alive, so isSuccess and enRegValue can still be read
    ''' afterwards.
    ''' </summary>
    Private Sub ImageButton2_Click() Handles ImgClose.Click
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' On a 64-bit platform it opens the store directly and returns; if that launch throws, it
    ''' falls through to the threaded purchase path below, which every other platform takes.
    ''' </summary>
    Private Sub butPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButEStore.Click
        'browse to Esellerate store
        ButEStore.Enabled = False
        Dim functionReturnValue As String
        'Bypass ActiveX if 64bits OS
        Dim tool As New Global.com.alsarix.toolbox.SystemManagementTool
        ' A failed Process.Start here is only logged, and execution continues into the
        ' background-thread purchase further down.
        If tool.isPlatform64bit Then
            Try
                System.Diagnostics.Process.Start(store)
                Me.SendToBack()
                ButEStore.Enabled = True
                Return
            Catch ex As Exception
                logDebug.WriteLine("Because of 64bit OS, spawned process: " & store)
            End Try
        End If

        functionReturnValue = ""

        ' Stops the auto-close countdown so the form is not hidden while a purchase is in
        ' progress.
        Timer1.Enabled = False

        Try
            Dim Purchase_thread As System.Threading.Thread
            Dim doPurchase_del As New System.Threading.ThreadStart(AddressOf doPurchase)
            Purchase_thread = New System.Threading.Thread(doPurchase_del)
            Purchase_thread = New System.Threading.Thread(doPurchase_del)

            Purchase_thread.Priority = System.Threading.ThreadPriority.Normal

            Purchase_thread.Name = "dopurchase"
            ' Start returns at once, so the button is re-enabled below while doPurchase may still
            ' be running on its own thread.
            Purchase_thread.Start()

        Catch ex As Exception
            logDebug.WriteLine(ex.ToString)
        End Try

        ButEStore.Enabled = True
    End Sub

    ''' <summary>
    ''' Swaps the panel's content for the activation group and stops the countdown, so the user has
    ''' time to type the serial number without the form closing.
    ''' </summary>
    Public Sub ButActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButActivate.Click
        'Shows License Activate Form
        Me.GrpMain.Visible = False
        Me.Timer1.Enabled = False
        Try
            ' Clearing the panel first leaves grpActivate as its only child, and Dock Fill then
            ' sizes it to the whole panel.
            Me.shBlendPanel1.Controls.Clear()
            Me.shBlendPanel1.Controls.Add(grpActivate)
            Me.grpActivate.Visible = True
            Me.grpActivate.Dock = DockStyle.Fill
        Catch ex As Exception
        End Try
        shBlendPanel1.Update()

    End Sub
    ''' <summary>
    ''' The button is disabled for the duration so a second click cannot start validation twice;
    ''' validateSN shows its own dialogs, and only when it succeeds is the serial stored in every
    ''' location and the form hidden.
    ''' </summary>
    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        ButOK.Enabled = False
        ' A failed validation does nothing more here, because validateSN has already told the user
        ' why.
        If validateSN() = False Then
        Else
            serialNumber = txtSerialNumber.Text
            TrialMode = False
            success = True
            Try
                SaveSetting("ObvaZo Gold", "enregistrement", enregistrement, txtSerialNumber.Text)
            Catch ex As Exception
            End Try

            'also write to the registry
            Try
                ' CreateSubKey opens the key or creates it under LocalMachine, which normally
                ' needs administrative rights, so failures are expected and ignored.
                Dim reg64 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(AppRegKey)
                reg64.SetValue(enregistrement, txtSerialNumber.Text)
                reg64.Flush()
                reg64.Close()
            Catch ex As Exception
                ' it is possible that we can’t write to the registry if the
                ' user running the program is a limited user.
            End Try
            Try
                ' OpenSubKey returns Nothing when the key does not exist; SetValue then throws and
                ' the empty Catch absorbs it, so the CurrentUser copy is written only when the key
                ' already exists.
                Dim kCurrentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(AppRegKey, True)
                kCurrentUser.SetValue(enregistrement, txtSerialNumber.Text)
                kCurrentUser.Flush()
                kCurrentUser.Close()
            Catch ex As Exception
            End Try
            ' Stores the GenerateHash result of the machine name under a value name produced by
            ' EncryptData, in the same settings section as the serial.
            Try
                'write to registry for current user
                SaveSetting("ObvaZo Gold", "enregistrement", (tool.EncryptData("computer")), ClsTools.GenerateHash(My.Computer.Name))
            Catch ex As Exception

            End Try

            saveLicense(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
            ' Hide rather than Close keeps the instance, so the caller can still read isSuccess
            ' and enRegValue.
            Me.Hide()
        End If
        ButOK.Enabled = True
    End Sub
    ''' <summary>
    ''' Checks run in this order: the serial length, the optional email, the name lengths, then the
    ''' local clsNumero validator, and then the online check (the ActiveX control on 32-bit, the web
    ''' service on 64-bit). A positive online result leads to the prefix check and activation; a
    ''' non-positive one leads to validateProtexisSN. The function shows every error dialog itself
    ''' and returns the success field.
    ''' </summary>
    Public Function validateSN() As Boolean
        Dim prodAct As ESELLERATECONTROL365Lib.eSellerClass
        Dim bolRetVal As Integer
        'validate if its a real Serial number.
        Dim FirstName, LastName As String
        FirstName = TxtFirstName.Text
        LastName = TxtLastName.Text
        'This class helps building an error message
        Dim sw As New IO.StringWriter()
        ' A one-character serial such as "A" is rejected; "AB" passes on to the later checks.
        If txtSerialNumber.Text.Length < 2 Then
            MsgBox("Please enter valid Serial Number, exactly as seen in your order", MsgBoxStyle.Critical, "Invalid Serial Number")
            Return False
        End If
        'Validate email address that is not empty...
        If Len(txtEmail.Text) > 2 Then
            ' The email is optional: text of two characters or fewer skips this check entirely, so
            ' "ab" is ignored, "abc" is rejected for lacking "@", and "a@b" is accepted and copied
            ' into email.
            If txtEmail.Text.IndexOf("@") = -1 Then
                MsgBox("Invalid Email address, please enter a valid Email address.", MsgBoxStyle.Critical, "Invalid Email")
                Return False
            Else
                email = txtEmail.Text
            End If
        End If
        ' Or evaluates both lengths; a first or last name of zero or one characters rejects the
        ' entry, and the first-name box is selected for correction.
        If Len(FirstName) < 2 Or Len(LastName) < 2 Then
            MsgBox("Invalid First name, the first and last name must be the same as the one used during purchasing of the software", MsgBoxStyle.Exclamation)
            TxtFirstName.SelectAll()
            Return False
        End If

        Dim validator As New clsNumero


        ' When the local validator accepts the serial, it is stored in the settings and the
        ' registry, the run mode is recorded, and the function returns at once without any online
        ' check.
        If validator.vNS(txtSerialNumber.Text, FirstName, LastName) = "Valid" Then
            SaveSetting("ObvaZo Gold", "enregistrement", enregistrement, txtSerialNumber.Text)
            'write license/run mode
            SaveSetting("ObvaZo Gold", "enregistrement", "runmode", tool.EncryptData(licenseGoodStatus))
            Dim regKey As Microsoft.Win32.RegistryKey = getRegistryKey(AppRegKey, True)
            regKey.SetValue(enregistrement, txtSerialNumber.Text)

            'save license to file for later retrieval
            saveLicense(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
            mustValidateSN = False
            serialNumber = txtSerialNumber.Text
            TrialMode = False
            success = True
            validator = Nothing
            regKey.Close()
            ' Called only after mustValidateSN has been cleared, so the cleared state is what gets
            ' passed on.
            saveMustValidateStatus()
            Return success
        End If

        logDebug.WriteLine("Invalid Serial Number??? or is it an Esellerate?")
        Try
            ' Kept for the prefix comparison applied after a positive online result.
            Dim myG As String = SerialPrefix
            'First try to validate using eSellerate
            ' Add code to run in other than 64bits OS
            Dim sysTool As New SystemManagementTool
            ' prodAct stays Nothing on 64-bit, and the later IsNothing tests rely on that to skip
            ' the ActiveX activation calls.
            If Not sysTool.isPlatform64bit Then
                prodAct = New ESELLERATECONTROL365Lib.eSellerClass()
                bolRetVal = prodAct.ValidateSerialNumber(txtSerialNumber.Text, _
                                            TxtFirstName.Text & " " & TxtLastName.Text, "", PublisherKey)
            Else  'call a Web Service : WebService        ESELLERATE365
                logDebug.WriteLine("In 64bit mode, calling webservice for ValidateSerialNumber")
                Dim webService As New com.alsarix.web.Service1

                bolRetVal = webService.validateSNES("samid", txtSerialNumber.Text, TxtFirstName.Text & " " & TxtLastName.Text, PublisherKey)

                logDebug.WriteLine("Web Service ValidateSNES(....) returned result= " & CStr(bolRetVal))
            End If
            ' Check return code
            If bolRetVal > 0 Then
                ' A positive result still requires the serial to start with SerialPrefix: with a
                ' four-character prefix, Mid(text, 1, 4) must equal it. On a mismatch, nothing is
                ' stored and the current success value is returned.
                If myG <> Mid(txtSerialNumber.Text, 1, Len(SerialPrefix)) Then
                    bolRetVal = 0
                    Return success
                Else
                    ' 9999 serves as a sentinel that remains when no activation call replaced it;
                    ' Case 9999 below handles that outcome.
                    Dim rCode1 As Integer = 9999
                    Dim rCode2 As Integer = 9999
                    Try
                        'Checks if this is a new activation or re-activation
                        ' can return 0 or could result 
                        ' in 10023 : Activation already validated
                        If Not IsNothing(prodAct) Then
                            ' Reached only on 32-bit, where prodAct was created.
                            rCode1 = prodAct.ValidateActivation(publisherID, activationID, txtSerialNumber.Text)
                        End If
                    Catch ex As Exception
                        logDebug.WriteLine("in validateSN, called eSellerate.ValidateActivation(....) " & ex.ToString)
                    End Try
                    'Note: rCode1: 0 means it a new Activation
                    ' rCode1: 10023 means it is already activated
                    Try
                        ' Trace: on 32-bit, rCode1 = 10023 triggers ActivateSerialNumber and
                        ' rCode2 takes its result, while rCode1 = 0 copies 0 into rCode2 without
                        ' activating. On 64-bit, rCode2 = rCode1 = 9999, because no activation
                        ' call ran.
                        If rCode1 <> 0 And Not sysTool.isPlatform64bit Then
                            If IsNothing(prodAct) Then
                                'no activation necessary
                            Else
                                rCode2 = prodAct.ActivateSerialNumber(publisherID, activationID, txtSerialNumber.Text, 0)
                            End If
                        Else
                            rCode2 = rCode1
                        End If
                    Catch ex As Exception
                        logDebug.WriteLine("in validateSN after call eSelerate.ActivateSerialNumber(...) " & ex.ToString)
                    End Try

                    'retValue 0 means success
                    Select Case rCode2
                        ' Sets the licensed state and then falls out of the Select into the
                        ' storing code below.
                        Case 0
                            TrialMode = False

                            serialNumber = txtSerialNumber.Text
                            mustValidateSN = False
                            success = True

                        ' These codes take no action of their own, so they fall through to the
                        ' storing code and end with success True, like any code not listed here.
                        Case -2, -1, -2500
                        ' The dialog is shown first, then the email line is appended, so the email
                        ' appears only in the notification text and not in what the user saw.
                        Case -25001 'invalid SerialNumber
                            sw.WriteLine("The Serial Number you entered is invalid")
                            sw.WriteLine("Serial Numbers are case sensitive, and must be entered")
                            sw.WriteLine("Exactly as seen in your order receipt")
                            MsgBox(sw.ToString, MsgBoxStyle.Critical, "Invalid Serial Number")

                            TrialMode = True
                            success = False
                            If txtEmail.Text <> "" Then
                                sw.WriteLine("User's Email: " & txtEmail.Text)
                            End If
                            NotifyAboutInvalidSN(sw.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                            Return False
                        Case -25003
                            TrialMode = True
                            success = False
                            sw.WriteLine("Sorry, please place another order or contact support")
                            sw.WriteLine("This serial Number is in the black list as a stolen Serial Number")
                            MsgBox(sw.ToString, MsgBoxStyle.Critical, "Black listed Serial Number")
                            If txtEmail.Text <> "" Then
                                sw.WriteLine("User's Email: " & txtEmail.Text)
                            End If
                            Try
                                NotifyAboutInvalidSN(sw.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                            Catch ex As Exception
                            End Try
                            Return success
                        Case -25004
                            TrialMode = True
                            success = False
                            sw.WriteLine("This Serial Number can not be used, the product was returned")
                            sw.WriteLine("Please place another order of " & productName)
                            sw.WriteLine("This serial number can not be used")
                            MsgBox(sw.ToString, MsgBoxStyle.Critical, "Product Returned")
                            If txtEmail.Text <> "" Then
                                sw.WriteLine("User's Email: " & txtEmail.Text)
                            End If
                            Try
                                NotifyAboutInvalidSN(sw.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                            Catch ex As Exception
                            End Try
                            Return success
                        Case -25005 'Activation Limit was met
                            sw.WriteLine("Activation Limit for this Serial Number was reached")
                            sw.WriteLine("If you want to install " & productName & " on more than 1 PC")
                            sw.WriteLine("You must purchase additional licenses")
                            MsgBox(sw.ToString, MsgBoxStyle.Critical, "Activation Limit was met")

                            TrialMode = True
                            success = False
                            Try
                                NotifyAboutInvalidSN(sw.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                            Catch ex As Exception
                            End Try
                            Return False

                        Case -25009 'SN not in Orders Plased!
                            sw.WriteLine("This serial number is associated with another order")
                            sw.WriteLine("Please logon to http://www.esellerate.net  and check your order")
                            sw.WriteLine("Record and reenter your serial number")
                            sw.WriteLine("Or purchase additional copies of " & Application.ProductName)
                            MsgBox(sw.ToString, MsgBoxStyle.Critical, "Serial number not from your Order")

                            TrialMode = True
                            success = False
                            Try
                                NotifyAboutInvalidSN(sw.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                            Catch ex As Exception
                            End Try
                            Return False
                        ' On 32-bit this means neither activation call produced a code: it is
                        ' reported and mustValidateSN is left True. On 64-bit it is the normal
                        ' outcome, so the flag is cleared. In both cases execution falls through
                        ' and the serial is accepted.
                        Case 9999
                            If Not sysTool.isPlatform64bit Then
                                logDebug.WriteLine("ValidateSerial number failed with unknown error...")
                                Try
                                    sw.WriteLine("retCode: 9999 ValidateSerial number failed with unknown error...")
                                    NotifyAboutInvalidSN(sw.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                                Catch ex As Exception
                                End Try
                                mustValidateSN = True
                            Else
                                mustValidateSN = False
                            End If
                    End Select

                End If
                ' Reached by every code that does not return inside the Select (0, -2, -1, -2500,
                ' 9999 and any unlisted code); it stores the serial and run mode and sets success
                ' True.
                saveLicense(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                SaveSetting("ObvaZo Gold", "enregistrement", enregistrement, txtSerialNumber.Text)
                SaveSetting("ObvaZo Gold", "enregistrement", "runmode", tool.EncryptData(licenseGoodStatus))
                TrialMode = False
                success = True
                Try
                    ' An UnauthorizedAccessException while opening the key leaves reg as Nothing,
                    ' and the write is then skipped instead of failing the whole validation.
                    Dim reg As Microsoft.Win32.RegistryKey = Nothing
                    Try
                        reg = getRegistryKey(AppRegKey, True)
                    Catch unauth As UnauthorizedAccessException
                    End Try
                    If Not IsNothing(reg) Then
                        reg.SetValue(enregistrement, txtSerialNumber.Text)
                        reg.Close()
                    End If
                Catch ex As Exception
                    logDebug.WriteLine(ex.ToString)
                End Try
                Return success
            Else
                ' A zero or negative result falls back to validateProtexisSN; when that also
                ' fails, the dialog includes the code, for example "Return code: 0".
                If Not validateProtexisSN(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text) Then
                    sw.WriteLine("My appologies, I failed to validate your serial number")
                    sw.WriteLine("Please verify that you have entered the Serial Number exactly")
                    sw.WriteLine("as it is written in your Order receipt...")
                    sw.WriteLine("verify that you use the same first name and last name that is in your order")
                    sw.WriteLine("Return code: " & CStr(bolRetVal))
                    MsgBox(sw.ToString, MsgBoxStyle.Critical, "Invalid Serial Number")
                    If txtEmail.Text <> "" Then
                        sw.WriteLine("User's Email: " & txtEmail.Text)
                    End If
                    Try
                        NotifyAboutInvalidSN(sw.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                    Catch ex As Exception
                    End Try
                    bolRetVal = 0
                    success = False
                Else
                    mustValidateSN = False
                    success = True
                End If
            End If
            Return success
        Catch ex As Exception
            logDebug.WriteLine(ex.ToString)
            ' Static keeps the flag across calls on this form instance. The first failure attempts
            ' the patch download; once that reports True, later failures add the support lines and
            ' skip the download. The text is built before the download, so the support lines
            ' appear only from the next failure on. This path has no Return, so the function
            ' yields False.
            Static isEsselerateOK As Boolean = False
            Dim sb As New System.IO.StringWriter
            sb.WriteLine("An error occured while attempting to load the E-Store engine")
            sb.WriteLine("It is possible that the Esselerate ActiveX was not properly")
            sb.WriteLine("registered on your system. I will attempt to download the patch")
            sb.WriteLine("When you see the Welcome screen, please click on Next")
            sb.WriteLine("And apply the patch, then restart " & productName)
            sb.WriteLine("Then try again.")
            If isEsselerateOK Then
                sb.WriteLine("Please email support to help you resove this problem")
                sb.WriteLine("Support@fenlenix.com")
                sb.WriteLine("Write the steps so we can attempt to reproduce this problem")
            End If

            Try
                If Not isEsselerateOK Then
                    isEsselerateOK = downloadApplyEsseleratePatch(eSelleratePatch)
                End If
                MsgBox(sb.ToString, MsgBoxStyle.Critical, "Problem with Activation")
                Me.SendToBack()
            Catch exc As Exception
                logDebug.WriteLine(exc.ToString)
            End Try

        End Try

    End Function

    ''' <summary>
    ''' Hides the form without closing it, keeping the instance and its properties available.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.Click
        Me.Visible = False
        Me.Hide()
    End Sub

    Private Sub rTxtRegisterMsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rTxtRegisterMsg.TextChanged

    End Sub

    ''' <summary>
    ''' Cancel only hides the form, leaving success as it was.
    ''' </summary>
    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        Me.Visible = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Each tick counts down once; at zero the form hides itself, otherwise the remaining count is
    ''' shown in the caption.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.TimeToClose = Me.TimeToClose - 1

        If TimeToClose < 1 Then
            Me.Visible = False
            Me.Hide()
        Else
            ' Str puts a leading space before positive numbers, so the caption reads "closing in
            ' 120 Seconds" with two spaces.
            Me.Text = Me.title & " | closing in " & Str(TimeToClose) & " Seconds"
        End If

    End Sub

    ''' <summary>
    ''' Disables the timer when the form closes, so no further ticks update the caption or hide the
    ''' form.
    ''' </summary>
    Private Sub formSplash_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Timer1.Enabled = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends a remote report of a rejected serial when enableSnNotification is set. The Static
    ''' counter is kept per form instance and grows only when notifyRemote returns True, so failed
    ''' sends do not count toward the limit. Because the limit test uses greater-than, a maximum of
    ''' 3 still lets four reports through (counts 0 to 3).
    ''' </summary>
    Private Sub NotifyAboutInvalidSN(ByVal msg As String, ByVal sn As String, ByVal firstname As String, ByVal lastname As String)
        If enableSnNotification Then
            Static snNotificationCount As Integer = 0
            If snNotificationCount > maxSnNotification Then
                Return
            End If
            Try
                logDebug.WriteLine("about to set up for notifyRemote call.")
                Dim messageBody As New System.Text.StringBuilder
                messageBody.Append("User: ")
                messageBody.Append(firstname & " " & lastname)
                messageBody.Append(" entered invalid Serial Number ")
                messageBody.Append(sn)
                messageBody.Append(vbCrLf)
                messageBody.Append("Message displayed to user: ")
                messageBody.Append(msg)
                messageBody.Append(vbCrLf)
                messageBody.Append("Computer name: ")
                messageBody.Append(Environment.MachineName)
                messageBody.Append(vbCrLf)
                messageBody.Append("Username: ")
                messageBody.Append(Environment.UserName)
                messageBody.Append(vbCrLf)
                Dim callingMethod As String = ""
                Try
                    ' Frame 1 is the method that called this one, which in this file is
                    ' validateSN; any failure leaves callingMethod empty, and the report is still
                    ' sent.
                    Dim st As StackTrace = New StackTrace()
                    Dim sf As StackFrame = st.GetFrame(1)
                    Dim currentMethod As MethodBase = sf.GetMethod()
                    callingMethod = String.Format("{0}.{1}", currentMethod.ReflectedType.FullName, currentMethod.Name)
                Catch ex As Exception
                End Try
                messageBody.Append("called Method: ")
                messageBody.Append(callingMethod)
                messageBody.Append(vbCrLf)

                ' The subject combines the user's first name and the product name, and the body
                ' gathers the serial, the message shown, the machine and user names, and the
                ' caller.
                If notifyRemote(firstname & ": Invalid Serial Number |" & productName, messageBody.ToString(), "Support@fenlenix.com", "test@fenlenix.com") Then
                    snNotificationCount = snNotificationCount + 1
                End If
            Catch ex As Exception
                logDebug.WriteLine(ex.ToString)
            End Try
        Else
            logDebug.WriteLine("sn notification disabled.")
        End If
    End Sub

    ''' <summary>
    ''' Replaces the message box content with RTF markup; Nothing or an empty string is ignored, so
    ''' the existing message stays.
    ''' </summary>
    Public Sub setRTFText(ByVal RichTextMsg As String)
        If Not IsNothing(RichTextMsg) AndAlso RichTextMsg <> "" Then
            rTxtRegisterMsg.Rtf = RichTextMsg
        End If

    End Sub

    ''' <summary>
    ''' Runs on the background thread started by butPurchase_Click. The purchase result arrives as a
    ''' string: "-3" ends quietly, "0" passes the form to setControlVisibility with False, and any
    ''' other value is only logged.
    ''' </summary>
    Public Sub doPurchase()
        Try
            Dim retVal As String = ""
            logDebug.WriteLine("calling purchase() ")
            retVal = purchase()
            logDebug.WriteLine("purchase() result : " & retVal)
            Select Case retVal
                Case CStr(-3)
                    Return
                Case CStr(0)
                    setControlVisibility(Me, False)
            End Select

        Catch ex As Exception
            logDebug.WriteLine(ex.ToString)
        End Try
    End Sub
End Class
