' Controls per-product licensing for a desktop client: it finds a licence store file through
' registry-backed settings, checks the stored licence against the clock, file location, host
' machine, expiry and drive rules, and hands out seat tokens keyed by a user/machine ID.
' RequestLicenceToken is the entry point. It initializes settings and the store on first use,
' validates through GetLicenceDetails and AuthenticateLicence, then writes and commits a token and
' starts a one-minute Windows Forms timer. Each tick runs PollLicenceToken, which repeats the
' validation and rewrites the token; on failure it stops the timer and raises
' LostContactWithLicenceStore. ReturnLicenceToken undoes a request, and the wizard methods create,
' renew or relocate licences and refresh the saved settings, all sharing m_objLicenceStore,
' m_objLicenceManagerSettings and m_objLicenceToken, which several methods expect earlier calls to
' have set.
Imports System.Windows.Forms, System.Xml

Public Class clsLicenceManager
    ''' <summary>
    ''' Set by the constructor. Besides choosing the store extension, ShowLicenceWizard reads it to
    ''' set the wizard's IsScheduler flag and to append "-E" to the request code when it is
    ''' Product.Scheduler.
    ''' </summary>
    Private m_enProductType As Product = Product.ContractAdministrator ' 'assume ContractAdministrator - used to set LicenceStore file extension
    Private m_strClassName As String = "clsLicenceManager"
    Private m_intMinutesInactive As Integer
    Private m_intMinutesToShutDown As Integer = 5    'NOTE: in a licence manager for NET, do not allow the toke inactivity timeout to be set. Always 5.
    Private m_intPollCount As Integer
    ''' <summary>
    ''' A Windows Forms timer, so Tick runs on the UI thread and only while a message loop is
    ''' pumping. StartPolling sets its interval and wires PollLicenceToken; StopPolling only
    ''' disables it.
    ''' </summary>
    Private m_tmrMain As New System.Windows.Forms.Timer()
    Private m_strProduct As String
    ''' <summary>
    ''' Set True once RequestLicenceToken has committed a token. Nothing in this class sets it back
    ''' to False, so AddUpgradeLicence, RenewLicence and ChangeLicenceStore re-request a token after
    ''' any earlier successful request.
    ''' </summary>
    Private m_bHasToken As Boolean
    Private m_intClassDebugID As Integer
    Private m_bSecurityEstablished As Boolean = False
    ' define a private instance of clsLicenceStore...
    Private m_objLicenceStore As clsLicenceStore
    ' a private token ... 
    Private m_objLicenceToken As clsLicenceToken
    Private WithEvents m_objLicenceManagerSettings As clsLicenceManagerSettings
    ''' <summary>
    ''' When True, CheckDaysLeftToRun skips the expiry reminder dialog. It is set from that dialog's
    ''' check box and cleared after any confirmed wizard run.
    ''' </summary>
    Private blnIsWarningCheckBoxTicked As Boolean
    ''' <summary>
    ''' Taken from hideInitDialogs on every InitializeLicenceManager call. It suppresses the
    ''' first-licence wizard, the store-not-found prompts and the expired dialog, and in the expired
    ''' case the check simply fails.
    ''' </summary>
    Private m_boolHideDialogs As Boolean = False
    ''' <summary>
    ''' Latched True by most authentication failures and by a failed poll. PollLicenceToken then
    ''' does nothing on later ticks, and nothing in this class clears it, so polling stays stopped
    ''' for this instance.
    ''' </summary>
    Private m_bStopPollingLicence As Boolean = False
    ''' <summary>
    ''' Raised only from PollLicenceToken, after the timer is stopped and m_bStopPollingLicence is
    ''' latched, so handlers see it at most once per instance.
    ''' </summary>
    Public Event LostContactWithLicenceStore()
    ''' <summary>
    ''' Set by the constructor when the ANSI code page is 65001 (UTF-8). While it is True,
    ''' RequestLicenceToken returns Nothing and InitializeLicenceManager returns False before doing
    ''' anything.
    ''' </summary>
    Public hasUtf8Codepage As Boolean = False
    '''<exclude/>
    ''' <summary>
    ''' An object containing Licence Manager settings for the current product
    ''' e.g. Product, RegistryKey, LicenceFilePath with accompanying Methods.
    ''' Essentially a compact interface to the Registry.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property LicenceManagerSettings() As clsLicenceManagerSettings
        Get
            Return m_objLicenceManagerSettings
        End Get
    End Property

    Public Property IsWarningCheckBoxTicked() As Boolean
        Get
            Return blnIsWarningCheckBoxTicked
        End Get
        Set(ByVal value As Boolean)
            blnIsWarningCheckBoxTicked = value
        End Set
    End Property
    '''<exclude/>
    Public Property ProductName() As String
        Get
            Return m_strProduct
        End Get
        Set(ByVal Value As String)
            m_strProduct = Value
        End Set
    End Property
    '''<exclude/>
    Public ReadOnly Property HasToken() As Boolean
        Get
            Return m_bHasToken
        End Get
    End Property

    ''' <summary>
    ''' Compares the name of CultureInfo.CurrentCulture with STR_VALID_LICENCE_LOCALE. Any other
    ''' culture shows a blocking message and yields False, which ends RequestLicenceToken before the
    ''' store is touched.
    ''' </summary>
    Private Function CheckRegionalSettings() As Boolean
        If System.Globalization.CultureInfo.CurrentCulture.ToString <> STR_VALID_LICENCE_LOCALE Then
            MessageBox.Show("To use this software, you must set your system to use English (UK) Regional Settings." & vbNewLine & vbNewLine & STR_SOFTWARE_SUPPORT_MESSAGE & ".", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' RequestLicenceToken() is the public function which sets up the licence manager for a given product. It should be the
    ''' first methond called by any client application requiring a licence.
    ''' The function returns a clsLicenceToken object if called successfully, meaning that a combination
    ''' of seats & licences is available, or it returns nothing if the product requested is not available.
    ''' An instance of the requesting application is set up as either a full or grace user depending on whether 
    ''' you have requested a full or grace licence.
    ''' the token object passed to the client can then be used to manipulate the licence store to ensure that it
    ''' always remains up to date with the object model in the client product!
    ''' </summary>
    ''' <param name="strProduct">The name of the product requesting the token eg 'Project'</param>
    ''' <returns>clsLicenceToken</returns>
    ''' <remarks></remarks>
    Public Function RequestLicenceToken(ByVal strProduct As String, Optional hideInitDialogs As Boolean = False) As clsLicenceToken
        ' Checked outside the Try, so the UTF-8 case returns Nothing without touching settings,
        ' the store or any dialog.
        If Me.hasUtf8Codepage = True Then Return Nothing

        Try

            m_strProduct = strProduct

            If CheckRegionalSettings() = False Then Return Nothing

            ' ''create a new licence store object 
            If m_objLicenceManagerSettings Is Nothing Then
                ' Runs on first use of this instance, or after ReturnLicenceToken or a failed poll
                ' has cleared the settings. Passing an empty parent key keeps the product's own
                ' registry key.
                If InitializeLicenceManager("", hideInitDialogs) = False Then
                    Return Nothing
                End If

            Else  ' m_objLicenceManagerSettings was not NOTHING
                ' Settings can exist without a usable product, so it is re-derived from the
                ' m_strProduct assigned above. GetProduct gives Nothing for a name that matches
                ' none of its substrings.
                If m_objLicenceManagerSettings.Product Is Nothing OrElse m_objLicenceManagerSettings.Product.RegProductName Is Nothing OrElse m_objLicenceManagerSettings.Product.RegProductName.Trim = "" Then
                    m_objLicenceManagerSettings.Product = Me.GetProduct()

                End If
            End If

            ' Always check that the store is available.
            m_objLicenceStore.OpenStore(m_objLicenceManagerSettings.LicenceFilePath)

            ' Is the token already available
            If m_objLicenceToken IsNot Nothing Then
                Return Nothing
            End If

            ' The store has just been reopened, and any open failure has already gone to the
            ' handler below. GetLicenceDetails also moves the licence's DateLastUsed up to now in
            ' the store, and it returns Nothing if the user declines to add a missing licence.
            Dim licence As clsLicence = GetLicenceDetails(m_strProduct)
            ' AuthenticateLicence turns every failed check, including a Nothing licence, into
            ' False. The request then ends here, before any token is written or committed.
            If Not AuthenticateLicence(licence) Then
                m_objLicenceToken = Nothing
                Return Nothing
            End If

            ' This ID names the token stream, so every request that produces the same ID shares
            ' one token and occupies one seat between them.
            Dim useridmc As String = GetUserMachineID(m_objLicenceManagerSettings.LicenceFilePath)

            Dim samemachineToken As clsLicenceToken = m_objLicenceStore.GetLicenceTokenFromStore(m_strProduct, useridmc)

            ' Reusing a token that already exists for this ID skips the seat check, since that ID
            ' already holds a seat.
            If samemachineToken IsNot Nothing Then
                m_objLicenceToken = samemachineToken
            Else

                ' Seat example: Seats is 3 and the store holds three tokens. Zombies are flushed
                ' and the count is read again, and the request is refused only if the count is
                ' still 3.
                If m_objLicenceStore.TokenCount(m_strProduct) >= licence.Seats Then
                    'Attempt to flush zombie tokens
                    m_objLicenceStore.FlushZombies(m_strProduct)

                    ' Recheck....
                    If m_objLicenceStore.TokenCount(m_strProduct) >= licence.Seats Then
                        m_objLicenceToken = Nothing
                        ' The all-seats-busy message is suppressed for product names containing
                        ' the substring tested, in either of the two capitalisations checked. Any
                        ' other name still shows it.
                        If m_strProduct.Contains("Perspective") = False And m_strProduct.Contains("perspective") = False Then
                            MessageBox.Show("A Licence token for " & m_strProduct & " is not available now." & vbNewLine & "All seats are in use - please try later.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        Return Nothing
                    End If
                End If

                ' Init must run before CreateState, because CreateState reads the token's
                ' SoftwareProduct and UserID to build the initial State XML.
                m_objLicenceToken = New clsLicenceToken
                m_objLicenceToken.Init(m_strProduct, useridmc)
                m_objLicenceToken.State = CreateState(m_objLicenceToken)

            End If

            ' Counts the instances sharing this token. ReturnLicenceToken decrements it and
            ' deletes the stream at zero. Example: two instances on one ID give 2; returning one
            ' leaves 1, and the seat stays held.
            m_objLicenceToken.UsageCount += 1

            ''then save the name in the store....
            ''and update/store the token stream
            m_objLicenceStore.SetLicenceTokenInStore(m_strProduct, m_objLicenceToken, useridmc)

            ' now save the token in the store object....
            m_objLicenceStore.Commit()

            ' Set only after SetLicenceTokenInStore and Commit have succeeded; an exception in
            ' either skips it and the handler returns Nothing.
            m_bHasToken = True

            ' Polling starts only after the commit, so the first tick, a minute later, finds this
            ' token in the store.
            Me.StartPolling()
            Return m_objLicenceToken

        Catch ex As Exception
            Return Nothing

        Finally

        End Try


    End Function

    ''' <summary>
    ''' ReturnLicenceToken handles the return of a given licence token to the licence file at which point the licence
    ''' file it then aggregates the token counts in the stream to reduce the 'total seats in use' count for the current product.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ReturnLicenceToken()
        Try
            m_objLicenceStore.OpenStore(m_objLicenceManagerSettings.LicenceFilePath)
            Dim userMachineID As String = GetUserMachineID(m_objLicenceManagerSettings.LicenceFilePath)
            ' The token is re-read from the store rather than taken from the held copy, so the
            ' decrement applies to the stored UsageCount, which other instances with the same ID
            ' may have raised.
            m_objLicenceToken = (m_objLicenceStore.GetLicenceTokenFromStore(m_strProduct, userMachineID))
            ' If the store returns Nothing for this ID, this line throws and the empty handler
            ' skips the commit, the timer stop and the clean-up below.
            m_objLicenceToken.UsageCount -= 1
            m_objLicenceStore.SetLicenceTokenInStore(m_strProduct, m_objLicenceToken, userMachineID)
            ' Example: UsageCount 1 becomes 0, so the stream is deleted and the seat is freed; 2
            ' becomes 1, and the seat stays held.
            If m_objLicenceToken.UsageCount <= 0 Then
                m_objLicenceStore.DeleteLicenceTokenStream(m_strProduct, userMachineID)
            End If

            ' now save the token in the store object....
            m_objLicenceStore.Commit()
            StopPolling()

            m_objLicenceToken = Nothing
            ' Clearing the settings makes the next RequestLicenceToken run
            ' InitializeLicenceManager again. m_bHasToken is left True.
            m_objLicenceManagerSettings = Nothing

        Catch ex As Exception
        Finally
        End Try


    End Sub
    ''' <summary>
    ''' TokenSoftwareProduct is used to retrive the token object's SoftwareProduct property.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function TokenSoftwareProduct() As String
        If m_objLicenceToken IsNot Nothing Then
            Return m_objLicenceToken.SoftwareProduct
        Else

            ' With no token, callers get this fixed text rather than Nothing.
            Return "error: token is nothing"
        End If
    End Function
    ''' <summary>
    ''' CreateState builds the State string in the token. the State info is used as storage mechanism for content needed to
    ''' support the appropriate Licence Object Model
    ''' </summary>
    ''' <param name="objLicToken"></param>
    ''' <remarks></remarks>
    Private Function CreateState(ByVal objLicToken As clsLicenceToken) As String

        ' The State is a single root element whose attributes hold the product, the checkout and
        ' last-poll times (both the same myNow value at creation), a UsageCount attribute of "0",
        ' and the user ID.
        Dim xmldoc As New XmlDocument()
        Dim rnode As XmlElement = xmldoc.CreateElement("root")
        xmldoc.AppendChild(rnode)
        rnode.SetAttribute("ProductID", objLicToken.SoftwareProduct)
        rnode.SetAttribute("TimeCheckedOut", myNow)
        rnode.SetAttribute("TimeLastPolled", myNow)
        rnode.SetAttribute("UsageCount", CStr(0))
        rnode.SetAttribute("UserID", objLicToken.UserID)

        Return xmldoc.OuterXml

    End Function
    ''' <summary>
    ''' Start periodic polling of the LicenceManager for status updates for both User and
    ''' Application purposes.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartPolling()
        Try
            With m_tmrMain
                ' One-minute interval; each Tick calls PollLicenceToken.
                .Interval = 60000 '60000 milliseconds = 1 minute polling of unit ***NOTE - all references to MINUTE levels should be in 'minutes'*****
                .Enabled = True
            End With
            ' Removing the handler before adding it keeps exactly one handler attached however
            ' many times StartPolling runs. Without this, each extra call would add one more poll
            ' per tick.
            RemoveHandler m_tmrMain.Tick, AddressOf Me.PollLicenceToken
            AddHandler m_tmrMain.Tick, AddressOf Me.PollLicenceToken
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' this polling routine will use the TokenManager to poll the store for Messages that
    ''' might be transmitted to the token/user or to the token/application.
    ''' It is possible that we might have lost contact with the licence store file - so ensure that
    ''' the store know who we are....... by setting the token in the store object before reading the status.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PollLicenceToken(ByVal objSender As Object, ByVal e As System.EventArgs)

        ' As long as no unauthorised aspects of the token state are changed by client software then we should not get an update message
        ' check if we are still connected to the store....

        If m_bStopPollingLicence = False Then

            ' Incremented before validation, so CheckDaysLeftToRun sees a count of at least 1
            ' during polls and narrows its reminder window to the expiry day itself.
            m_intPollCount += 1

            Try
                ' Each tick reopens the store and repeats the full licence validation in polling
                ' mode. In that mode a missing licence produces Nothing instead of a prompt, and
                ' that Nothing then fails authentication.
                m_objLicenceStore.OpenStore(m_objLicenceManagerSettings.LicenceFilePath)

                Dim licence As clsLicence = GetLicenceDetails(m_strProduct, True)
                ' Err.Raise jumps to the Catch below, which is the single failure path for a poll.
                If Not AuthenticateLicence(licence) Then
                    Err.Raise(2001)
                End If

                Dim userMachineID As String = GetUserMachineID(m_objLicenceManagerSettings.LicenceFilePath)
                ' Rewriting the token re-registers this instance with the store every minute.
                ' After a successful write the committed copy is read back, so the held token
                ' matches the store. A failed write falls back to RequestLicenceToken, whose
                ' result replaces the held token.
                If m_objLicenceStore.SetLicenceTokenInStore(m_strProduct, m_objLicenceToken, userMachineID) = True Then
                    m_objLicenceStore.Commit()
                    m_objLicenceToken = m_objLicenceStore.GetLicenceTokenFromStore(m_strProduct, userMachineID)
                Else
                    m_objLicenceToken = RequestLicenceToken(m_strProduct)
                End If
                licence = Nothing

            Catch ex As Exception
                ' Failure clears the settings, stops the timer and latches m_bStopPollingLicence
                ' before raising the event. The message and event therefore appear once, later
                ' ticks do nothing, and the next RequestLicenceToken must reinitialize.
                m_objLicenceManagerSettings = Nothing

                Me.StopPolling()
                MessageBox.Show("Licence Manager has lost contact with the licence store file", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                m_bStopPollingLicence = True
                RaiseEvent LostContactWithLicenceStore()

            Finally

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Only disables the timer. The Tick handler stays attached, and StartPolling re-enables the
    ''' timer without attaching a second handler.
    ''' </summary>
    Public Sub StopPolling()
        Try
            ' Stop polling for state change in the token because we have encountered a fatal error
            m_tmrMain.Enabled = False

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure. Each failing check shows a
    ''' message and calls Err.Raise; the empty Catch absorbs it, so the function falls through and
    ''' returns False. A Nothing licence throws on its first property access and also yields False.
    ''' The clock, file-name, host and standalone failures latch m_bStopPollingLicence; the
    ''' directory and expiry failures do not.
    ''' </summary>
    Private Function AuthenticateLicence(ByRef objLicence As clsLicence) As Boolean


        Try
            Dim foolResult As Boolean = False

            ' Rollback test: the stored DateLastUsed must be later than now by more than 20
            ' minutes. Example: last used 10:30 and the clock reads 10:00, so DateDiff gives -30,
            ' which is below -20, and the licence is refused; at 10:15 the difference is -15 and
            ' it passes. GetLicenceDetails has already raised older DateLastUsed values to now, so
            ' only future values can trip this.
            If CDate(objLicence.DateLastUsed) > CDate(myNow()) AndAlso (DateDiff(DateInterval.Minute, CDate(objLicence.DateLastUsed), CDate(myNow())) > 20 Or
                DateDiff(DateInterval.Minute, CDate(objLicence.DateLastUsed), CDate(myNow())) < -20) Then
                MessageBox.Show("Licence Manager reports that your system clock has been rolled back." & vbNewLine & "Please set your system clock to the correct time." & vbNewLine & vbNewLine & STR_SOFTWARE_SUPPORT_MESSAGE, "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                m_bStopPollingLicence = True
                Err.Raise(2110, "LM.LicenceManager.AuthenticateLicence")
                Return foolResult

            End If

            ' The file name recorded in the licence is compared case-insensitively with the one in
            ' the current settings, so a store file reached under a different name is refused.
            If objLicence.LicenceFileName.ToLower <> m_objLicenceManagerSettings.LicenceFileName.ToLower Then
                MessageBox.Show("Licence Manager reports that the licence file name has been changed." & vbNewLine & vbNewLine & STR_SOFTWARE_SUPPORT_MESSAGE, "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                m_bStopPollingLicence = True
                Err.Raise(2120, "LM.LicenceManager.AuthenticateLicence")
                Return foolResult

            End If

            ' Same comparison for the directory, but this failure does not latch
            ' m_bStopPollingLicence.
            If objLicence.LicenceFileDirectory.ToLower <> m_objLicenceManagerSettings.LicenceFileDirectory.ToLower Then
                MessageBox.Show("Licence Manager reports that the licence file is not stored in the directory where it was installed." & vbNewLine & vbNewLine & STR_SOFTWARE_SUPPORT_MESSAGE, "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Err.Raise(2111, "LM.LicenceManager.AuthenticateLicence")
                Return foolResult

            End If

            ' CheckDaysLeftToRun shows its own dialogs. It returns False only for an expired
            ' licence that was not renewed, or on its own errors, so a licence in its reminder
            ' window still passes.
            If Not CheckDaysLeftToRun(objLicence.ExpiryDate) Then
                Return foolResult
            End If


            ' Compares the serial that HardDriveSerial gives for the licence path with the
            ' HostComputerID stored in the licence.
            If Not CompareHostMachineID(objLicence.PathToLicence, objLicence.HostComputerID) Then
                MessageBox.Show("Licence Manager reports that the licence file is not stored on the machine that it was installed." & vbNewLine & vbNewLine & STR_SOFTWARE_SUPPORT_MESSAGE, "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                m_bStopPollingLicence = True
                Err.Raise(2112, "LM.LicenceManager.AuthenticateLicence")
                Return foolResult

            End If
            ' ''Check this is not a standalone licence on a mapped drive
            If objLicence.IsStandalone = STR_TRUE Then
                ' Runs only when the text value IsStandalone equals STR_TRUE. Such a licence must
                ' sit on a drive not given as a UNC path, or on a UNC path whose server part names
                ' this machine.
                If CheckLicenceDriveIsLocal(objLicence.LicenceFileDrive) = False Then
                    MessageBox.Show("Licence Manager reports that the licence you are trying to use is a standalone licence." & vbNewLine & "Standalone licences can only be used from a local fixed drive." & vbNewLine & vbNewLine & STR_SOFTWARE_SUPPORT_MESSAGE, "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    m_bStopPollingLicence = True
                    Err.Raise(2123, "LM.LicenceManager.AuthenticateLicence")
                    Return foolResult


                End If

            End If
            Return True
        Catch ex As Exception

        Finally
        End Try

    End Function
    '''<exclude/>
    Public Function GetLicenceDetails(ByRef SoftwareProduct As String, _
    Optional ByVal bJustPolling As Boolean = False, _
    Optional ByVal bJustStatusQuery As Boolean = False) _
    As clsLicence
        'get and return the state string from the licence declared by 'SoftwareProduct'
        ' Main steps are firstly try and get the state of the product.
        ' Failing this because it does not exist then get the current user to validate it or try and flush any zombies and try and retrieve it again. Fail here and nothing else can be done.

        Try

            Dim cachedLicence As New clsLicence

            ' Settings are created on demand with default arguments, which also resets
            ' m_boolHideDialogs to False.
            If m_objLicenceManagerSettings Is Nothing Then
                InitializeLicenceManager()
            End If

            ' Loops until the licence is read. A failed read either returns, rethrows, or, after
            ' the add-licence prompt and wizard, reopens the store at the bottom and tries again.
            ' If the user cancels the wizard, the next pass fails and asks again.
            While True
                Try
                    cachedLicence = m_objLicenceStore.GetLicenceFromStore(SoftwareProduct)
                    Exit While
                Catch ex As Exception
                    'Once you are polling, if licence is unprotected
                    'and user for whatever reason has lost read/write 
                    'permission. Go directly to exception handler
                    If Not bJustStatusQuery AndAlso _
                    Not HasReadWritePermissions(m_objLicenceManagerSettings.LicenceFilePath) Then
                        ' The timer is stopped around each modal message so that ticks arriving
                        ' while the dialog pumps messages do not start a nested poll. StartPolling
                        ' afterwards enables the timer whether or not it was running before.
                        StopPolling()
                        MessageBox.Show("QUAVOVEX Licence Manager cannot access the licence store file, please check you have the neccessary permissions to use this licence.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        StartPolling()

                        If bJustPolling Or bJustStatusQuery Then Throw ex
                        Return Nothing
                    Else
                        ' A status query skips the permission branch and reaches this line. For
                        ' polling and status callers, the rethrow is caught by the outer handler
                        ' below, so they receive Nothing and never see the add-licence prompt.
                        If bJustPolling Or bJustStatusQuery Then Throw ex

                        StopPolling()
                        Dim result As DialogResult = _
                             MessageBox.Show("No licence of that name exists, would you like to add one now?", _
                             "QUAVOVEX Licence Manager", _
                             MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        StartPolling()
                        If result = DialogResult.Yes Then
                            ' The wizard's result is not used; the loop retries the read either
                            ' way.
                            If ShowLicenceWizard(LicenceViewerTask.NewLicence.ToString) Then
                                'continue to loop through to choose Licence.........
                            End If
                        Else
                            Return Nothing
                        End If
                    End If
                End Try
                ' Reopening reloads the store, so a licence the wizard has just written can be
                ' read on the next pass.
                With m_objLicenceStore
                    .OpenStore(m_objLicenceManagerSettings.LicenceFilePath)
                End With
            End While

            ' DateLastUsed only moves forward: an older value is replaced by now and staged back
            ' without a Commit here. AuthenticateLicence later compares this value with the clock.
            If CDate(cachedLicence.DateLastUsed) < CDate(myNow()) Then
                cachedLicence.DateLastUsed = myNow()
            End If
            m_objLicenceStore.SetLicenceInStore(SoftwareProduct, cachedLicence)

            Return cachedLicence

        Catch ex As Exception
            ' Any exception outside the inner read, including a rethrow from the inner handler,
            ' ends here with Nothing.
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' On any exception the result is never assigned, so the function returns 0.
    ''' </summary>
    Public Function LicenceTokensInUse(ByVal SoftwareProduct As String) As Int16

        Try
            LicenceTokensInUse = m_objLicenceStore.TokenCount(SoftwareProduct)

        Catch ex As Exception
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when the settings were never created or were cleared by ReturnLicenceToken
    ''' or a failed poll.
    ''' </summary>
    Public Function GetPathToLicenceStoreFile() As String
        Try
            Return m_objLicenceManagerSettings.LicenceFilePath

        Catch ex As Exception
            Return Nothing

        End Try

    End Function

    '''<exclude/>
    Public Function GetAllLicenceNames() As Collection

        Try
            Return m_objLicenceStore.GetAllLicenceNames

        Catch ex As Exception
            Return Nothing

        End Try

    End Function

    '''<exclude/>
    Public Function InitializeLicenceManager(Optional ByVal regKeyParent As String = "", Optional ByVal hideInitDialogs As Boolean = False, Optional ByVal Product As clsProduct = Nothing) As Boolean
        If Me.hasUtf8Codepage = True Then Return False

        Try
            ' Every call discards any existing store and settings objects and builds new ones. The
            ' steps that follow resolve the product, read the registry settings, offer the wizard
            ' when settings or the file are missing, and open the store.
            m_objLicenceStore = New clsLicenceStore
            m_objLicenceManagerSettings = New clsLicenceManagerSettings
            m_boolHideDialogs = hideInitDialogs

            ' in vfp - the client always creates a product and sets it into the licence manager settings....
            If Product IsNot Nothing Then
                ' A supplied product takes priority. Otherwise the product is derived from
                ' m_strProduct, which must already be set when no product is passed.
                m_objLicenceManagerSettings.Product = Product
            Else
                m_objLicenceManagerSettings.Product = GetProduct()
            End If

            If m_objLicenceManagerSettings.Product Is Nothing Then
                Return False
            End If

            ' The product's registry key is the default; a non-empty regKeyParent replaces it.
            m_objLicenceManagerSettings.RegistryKey = m_objLicenceManagerSettings.Product.RegKey

            If regKeyParent <> "" Then
                m_objLicenceManagerSettings.RegistryKey = regKeyParent
            End If

            If m_objLicenceManagerSettings.GetSettingsFromRegistry = True Then
                If m_objLicenceManagerSettings.LicenceFileExists() = True Then

                Else
                    ' With dialogs hidden, missing settings or a missing file skip the wizard, and
                    ' the method goes on to the file checks below.
                    If m_boolHideDialogs = True Then

                    Else
                        If ShowLicenceWizard(LicenceViewerTask.FirstNewLicence.ToString) = False Then
                            Return False
                        End If
                    End If

                End If
            Else
                If m_boolHideDialogs = False Then
                    If ShowLicenceWizard(LicenceViewerTask.FirstNewLicence.ToString) = False Then
                        Return False
                    End If
                End If

            End If

            ' Dir returns the file name only when the path exists, so a missing file triggers this
            ' prompt. With dialogs hidden the block is skipped.
            If Dir(m_objLicenceManagerSettings.LicenceFilePath) <> m_objLicenceManagerSettings.LicenceFileName AndAlso m_boolHideDialogs = False Then

                If MessageBox.Show("The LicenceStore File - " & m_objLicenceManagerSettings.LicenceFileName & _
                " was not found" & vbCrLf & _
                "in " & m_objLicenceManagerSettings.LicenceFileDrive & "\" & m_objLicenceManagerSettings.LicenceFileDirectory & vbCrLf & _
                "Would you like to select an alternative LicenceStore?", _
               "QUAVOVEX Licence Manager", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    ' Declining shows a contact message chosen by a substring of RegProductName
                    ' and clears the store object, then continues to the existence check below.
                    If m_objLicenceManagerSettings.Product.RegProductName.Contains("DefinIT") = True Then
                        MessageBox.Show("This software will not function without a valid LicenceStore File." & vbNewLine & _
                                       "Please contact BRIROVIO Bookshops Customer Centre.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("This software will not function without a valid LicenceStore File." & vbNewLine & _
                                      "Please ring QUAVOVEX Customer Centre between 9am and 5pm Monday to Friday on 01632 960 001.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                    m_objLicenceStore = Nothing
                Else
                    ' Choose a licence store file
                    If m_objLicenceManagerSettings.Product Is Nothing Then
                        m_objLicenceManagerSettings.Product = GetProduct()
                    End If
                    ' Choosing another file ends this call with False, so the caller must
                    ' initialize again to use the chosen store.
                    m_objLicenceManagerSettings.SelectLicenceFile("please locate licence file to use....")
                    Return False

                End If
            End If

            Try

                ' The store is opened only when the file exists at LicenceFilePath; a missing file
                ' returns False.
                If System.IO.File.Exists(m_objLicenceManagerSettings.LicenceFilePath) = True Then
                    m_objLicenceStore.OpenStore(m_objLicenceManagerSettings.LicenceFilePath)
                Else
                    Return False
                End If
            Catch ex As Exception
                ' An open failure is reported unless dialogs are hidden, but initialization still
                ' resets the poll count and returns True.
                If m_boolHideDialogs = False Then
                    MessageBox.Show("The LicenceStore file " & vbNewLine & m_objLicenceManagerSettings.LicenceFilePath & vbNewLine & _
                    "could not be opened." & vbNewLine, _
                    "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End Try

            ' Resetting the poll count restores the 30-day reminder window in CheckDaysLeftToRun.
            m_intPollCount = 0
            Return True

        Catch ex As Exception
        Finally


        End Try

        ' Reached only after an exception in the steps above, and it returns True.
        Return True

    End Function
    '''<exclude/>
    Public Function GetProduct(Optional ByVal product As String = "") As clsProduct
        ' Maps a name to its product's registry layout by substring match. The tests run in the
        ' order below, so the first substring found wins. An empty argument falls back to
        ' m_strProduct, and a name matching no substring gives Nothing.
        Try

            Dim objProduct As New clsProduct
            Dim strNameToCheck As String = ""
            If product <> "" Then
                strNameToCheck = product
            Else
                strNameToCheck = m_strProduct
            End If


            If strNameToCheck.Contains("ContractAdministrator") Then
                With objProduct

                    .RegProductName = "QUAVOVEX Contract Administrator"
                    .RegCallingApplication = "QUAVOVEX Contract Administrator"
                    .RegParentFolderName = "Software\QUAVABEX Ltd.\"
                    .RegInstallFolderName = "Install\"
                    .RegInstallPath = "InstallLocation"
                    .RegLicenceDrive = "LicenceFileDrive"
                    .RegLicenceDirectory = "LicenceFileDirectory"
                    .RegLicenceFilename = "LicenceFileName"
                    .RegBackupPath = "BackupPath"
                    .RegKey = "Software\QUAVABEX Ltd.\LicenceManager"

                End With
            ElseIf strNameToCheck.Contains("Scheduler") Then
                With objProduct
                    .RegProductName = "QUAVOVEX Scheduler"
                    .RegCallingApplication = "QUAVOVEX Scheduler"
                    .RegParentFolderName = "Software\QUAVABEX Ltd.\"
                    .RegInstallFolderName = "Installation\"
                    .RegInstallPath = "InstallPath"
                    .RegLicenceDrive = "LicenceFileDrive"
                    .RegLicenceDirectory = "LicenceFileDirectory"
                    .RegLicenceFilename = "LicenceFileName"
                    .RegKey = "Software\QUAVABEX Ltd.\QUAVOVEXScheduler\LicenceManager"

                End With
            ElseIf strNameToCheck.Contains("DefinIT") Then
                With objProduct

                    .RegProductName = "DefinIT"
                    .RegCallingApplication = "DefinIT"
                    .RegParentFolderName = "Software\QUAVABEX Ltd.\"
                    .RegInstallFolderName = "Install\"
                    .RegInstallPath = "InstallLocation"
                    .RegLicenceDrive = "LicenceFileDrive"
                    .RegLicenceDirectory = "LicenceFileDirectory"
                    .RegLicenceFilename = "LicenceFileName"
                    .RegBackupPath = "BackupPath"
                    .RegKey = "Software\QUAVABEX Ltd.\DefinIT\LicenceManager"

                End With
                ' This branch also replaces STR_SOFTWARE_SUPPORT_MESSAGE, so every later message
                ' built from that value shows the new text.
                STR_SOFTWARE_SUPPORT_MESSAGE = "Please ring BRIROVIO Bookshops Customer Centre between 9am and 5pm Monday to Friday" & vbNewLine & _
                    "on 01632 960 002 or e-mail support@helpdesk.example for assistance.  Alternatively, software support is" & _
                    " also provided 24 hours a day, 7 days a week in the new QUAVOVEX software support area at www.helpdesk.example/support/"

            ElseIf strNameToCheck.Contains("Perspective") Then
                With objProduct
                    .RegProductName = "QUAVOVEXPerspective"
                    .RegCallingApplication = "QUAVOVEXPerspective"
                    .RegParentFolderName = "Software\QUAVABEX Ltd.\"
                    .RegInstallFolderName = "Install\"
                    .RegInstallPath = "InstallLocation"
                    .RegLicenceDrive = "LicenceFileDrive"
                    .RegLicenceDirectory = "LicenceFileDirectory"
                    .RegLicenceFilename = "LicenceFileName"
                    .RegBackupPath = "BackupPath"
                    .RegCreationInfo = "CreationInfo"

                    ' With an empty RegKey, InitializeLicenceManager's default registry key for
                    ' this product is empty unless regKeyParent is given.
                    .RegKey = ""

                End With

            Else

                Return Nothing

            End If
            Return objProduct
        Catch ex As Exception
            Return Nothing
        Finally

        End Try

    End Function

    Public Function ShowLicenceWizard(Optional ByVal strLicenceModRen As String = "", Optional ByVal productList As ListView = Nothing) As Boolean

        ' Shows the licence wizard for the task named by a LicenceViewerTask string. On OK it
        ' adopts the wizard's settings; for a new licence it also writes the licence, confirms it,
        ' makes a backup and saves the settings to the registry. It returns True only when the
        ' user confirms the wizard.
        Try
            ''check what actions we need to initiate according to the string....
            Dim wizard As New frmLicenceWizard(productList)
            ' For tasks other than first or new licence, the wizard is rebuilt from the licence
            ' currently stored under m_strProduct, replacing the one built from productList.
            If strLicenceModRen <> LicenceViewerTask.FirstNewLicence.ToString And strLicenceModRen <> LicenceViewerTask.NewLicence.ToString Then
                wizard = New frmLicenceWizard(m_objLicenceStore.GetLicenceFromStore(m_strProduct))
            End If
            With wizard
                .Product = Me.m_strProduct

                If m_enProductType = Product.Scheduler Then
                    .IsScheduler = True


                End If

                ' The wizard edits a copy, so cancelling leaves the live settings untouched.
                .LicenceManagerSettingsCopy = CopySettings(m_objLicenceManagerSettings)

                '' Retrieve the licence and display the form/wizard...
                Dim objLicUtil As clsLicenceUtils = New clsLicenceUtils
                ' The request code is generated from the current licence file path.
                .txtLicCode.Text = objLicUtil.GenerateLicenceRequestCode(m_objLicenceManagerSettings.LicenceFilePath)

                If m_enProductType = Product.Scheduler Then
                    .txtLicCode.Text &= "-E"
                End If


                ' Exactly one task flag is set for a recognised task string; any other string
                ' leaves all four False.
                If strLicenceModRen = LicenceViewerTask.FirstNewLicence.ToString Then
                    .FirstNewLic = True
                    .NewLic = False
                    .ModifyLic = False
                    .RenewLic = False
                ElseIf strLicenceModRen = LicenceViewerTask.NewLicence.ToString Then
                    .FirstNewLic = False
                    .NewLic = True
                    .ModifyLic = False
                    .RenewLic = False
                ElseIf strLicenceModRen = LicenceViewerTask.ModifyLicence.ToString Then
                    .FirstNewLic = False
                    .NewLic = False
                    .ModifyLic = True
                    .RenewLic = False
                ElseIf strLicenceModRen = LicenceViewerTask.RenewLicence.ToString Then
                    .FirstNewLic = False
                    .NewLic = False
                    .ModifyLic = False
                    .RenewLic = True
                Else
                    .FirstNewLic = False
                    .NewLic = False
                    .ModifyLic = False
                    .RenewLic = False
                End If

            End With

            If wizard.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ''update all the settings....
                Dim objLocalSettings As clsLicenceManagerSettings = m_objLicenceManagerSettings
                ' CopySettings carries only the directory, drive, file name, backup path and
                ' product, so RequestCode is set separately right after.
                m_objLicenceManagerSettings = CopySettings(wizard.LicenceManagerSettingsCopy)
                m_objLicenceManagerSettings.RequestCode = wizard.RequestCode
                ''then if a new licence was created
                If wizard.IsNew Then
                    ' Polling is paused while the licence file is written and during the
                    ' confirmation dialog, then restarted below.
                    Me.StopPolling()
                    Me.CreateLicence(wizard.Licence)
                    'if its a NEW first licence then dont over write these original values
                    If wizard.FirstNewLic = False Then
                        ' For a licence that is not the first, the live settings revert to those
                        ' held before the wizard opened.
                        m_objLicenceManagerSettings = objLocalSettings
                    End If
                    Dim type As String = ""
                    ' IsStandalone is text; a value equal to neither STR_TRUE nor STR_FALSE leaves
                    ' the type word empty in the message.
                    If wizard.Licence.IsStandalone = STR_TRUE Then
                        type = STR_STANDALONE
                    ElseIf wizard.Licence.IsStandalone = STR_FALSE Then
                        type = STR_NETWORK
                    End If

                    ' The modify and renew paths clear BackupPath, so the CreateBackup step below
                    ' runs only for other new licences that carry a backup path.
                    If wizard.ModifyLic = True Then
                        MessageBox.Show("A " & type & " licence for " & wizard.Licence.ProductID & " " & _
                        wizard.Licence.ServiceLevel & " has been successfully installed in the file:" & _
                        vbNewLine & wizard.Licence.PathToLicence & vbNewLine & "This licence expires " & _
                        wizard.Licence.ExpiryDate & " and is for " & CStr(wizard.Licence.Seats) & " user(s)", _
                        "QUAVOVEX Licence Manager", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
                        m_objLicenceManagerSettings.BackupPath = ""
                        wizard.ModifyLic = False
                    ElseIf wizard.RenewLic = True Then
                        MessageBox.Show("A " & type & " licence for " & wizard.Licence.ProductID & " " & _
                        wizard.Licence.ServiceLevel & " has been successfully installed in the file:" & _
                        vbNewLine & wizard.Licence.PathToLicence & vbNewLine & "This licence expires " & _
                        wizard.Licence.ExpiryDate & " and is for " & CStr(wizard.Licence.Seats) & " user(s)", _
                        "QUAVOVEX Licence Manager", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
                        m_objLicenceManagerSettings.BackupPath = ""
                        wizard.RenewLic = False
                    Else
                        MessageBox.Show("A " & type & " licence for " & wizard.Licence.ProductID & " " & _
                        wizard.Licence.ServiceLevel & " has been successfully installed in the file:" & _
                        vbNewLine & wizard.Licence.PathToLicence & vbNewLine & "This licence expires " & _
                        wizard.Licence.ExpiryDate & " and is for " & CStr(wizard.Licence.Seats) & " user(s)", _
                    "QUAVOVEX Licence Manager", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
                    End If

                    Me.StartPolling()

                    m_objLicenceManagerSettings.RequestCode = wizard.RequestCode

                    If m_objLicenceManagerSettings.BackupPath <> "" Then
                        CreateBackup(m_objLicenceManagerSettings.LicenceFilePath, m_objLicenceManagerSettings.BackupPath)
                    End If
                    'here try to setup the licence manager if it has not instantiated an obj yet
                    If wizard.FirstNewLic = True AndAlso m_objLicenceManagerSettings.Product Is Nothing Then
                        ' A first licence may arrive with no product on the settings copy; it is
                        ' derived from m_strProduct before saving.
                        m_objLicenceManagerSettings.Product = GetProduct()
                    End If

                    ' Settings are written to the registry and read back, so the live object
                    ' reflects what was stored.
                    m_objLicenceManagerSettings.SaveSettingsInRegistry()
                    m_objLicenceManagerSettings.GetSettingsFromRegistry()
                End If

                ''Added LM37
                Me.IsWarningCheckBoxTicked = False
                m_bSecurityEstablished = True

                m_objLicenceManagerSettings.RequestCode = wizard.RequestCode

                ' Before returning True, a confirmed wizard of any task has cleared
                ' IsWarningCheckBoxTicked, so the next check inside the reminder window can show
                ' the dialog again.
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Writes one licence into the file at its PathToLicence, creating the file first if needed,
    ''' and commits at once. The storage is named by ProductID immediately followed by ServiceLevel;
    ''' for example "Abc" and "Pro" give "AbcPro".
    ''' </summary>
    Public Function CreateLicence(ByVal objTempLicence As clsLicence) As Boolean

        ' Creates its own store object, so this works even when InitializeLicenceManager has not
        ' run or has cleared the store.
        If m_objLicenceStore Is Nothing Then
            m_objLicenceStore = New clsLicenceStore
        End If

        Dim blnLicenceSuccess As Boolean
        If System.IO.File.Exists(objTempLicence.PathToLicence) = False Then
            With m_objLicenceStore
                .CreateLicenceFile(objTempLicence.PathToLicence)
            End With
        End If
        ''then open the store file and create the storage object....
        With m_objLicenceStore
            .OpenStore(objTempLicence.PathToLicence)
            .CreateLicenceStorage(objTempLicence.ProductID & objTempLicence.ServiceLevel)
        End With
        m_objLicenceStore.SetLicenceInStore(objTempLicence.ProductID & objTempLicence.ServiceLevel, objTempLicence)

        ' now save the token in the store object....
        m_objLicenceStore.Commit()
        Return blnLicenceSuccess
    End Function

    Private Sub CreateBackup(ByVal strSource As String, ByVal strDest As String)
        Try
            ' Overwrites any existing backup; copy failures are ignored.
            System.IO.File.Copy(strSource, strDest, True)
        Catch ex As Exception
            'ignore

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the parent directory of the licence path does not exist or the serial
    ''' differs from the stored ID. An exception, for example from a path with no parent, also ends
    ''' in False through the empty handler.
    ''' </summary>
    Private Function CompareHostMachineID(ByVal strLicPath As String, ByRef licMachineID As String) As Boolean
        Try


            'user argument to decide what machineID we are checking, check this drive.......
            ''check the machine ID...
            If System.IO.Directory.Exists(System.IO.Directory.GetParent(strLicPath).ToString) = True Then
                If HardDriveSerial(strLicPath) <> licMachineID Then
                    'ie the licence store is not available.
                    Return False
                End If
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Errors such as missing settings are swallowed, so callers cannot tell whether the store
    ''' opened.
    ''' </summary>
    Public Sub OpenLicenceStoreFile()
        Try
            m_objLicenceStore.OpenStore(m_objLicenceManagerSettings.LicenceFilePath)
        Catch ex As Exception
        Finally
        End Try

    End Sub

    ''User takes an upgrade licence and is asked to add a licence from here....
    Public Sub AddUpgradeLicence(Optional ByVal strLicenceModRen As String = "")
        ' Hands back any held token, rebuilds the settings from the registry for the current
        ' product, opens the store and runs the wizard for the given task.
        Try
            ''these are the main app options to support calls from
            '' an application (server), a master remote control (client)...

            'destroy anything we may have that is oustanding...
            If m_bHasToken = True AndAlso Not m_objLicenceToken Is Nothing Then
                ReturnLicenceToken()
            End If

            'then setup the initial dialog....
            m_objLicenceManagerSettings = New clsLicenceManagerSettings

            If m_objLicenceManagerSettings.Product Is Nothing Then
                m_objLicenceManagerSettings.Product = GetProduct()
            End If

            m_objLicenceManagerSettings.GetSettingsFromRegistry()

            OpenLicenceStoreFile()
            ' pop up the form.........
            ShowLicenceWizard(strLicenceModRen)

            ' m_bHasToken is still True after ReturnLicenceToken, so this re-request happens
            ' whenever a token had been obtained. ReturnLicenceToken cleared the held token, so
            ' the request is not refused as a duplicate.
            If m_bHasToken = True Then
                RequestLicenceToken(m_strProduct)
            End If


        Catch ex As Exception
        Finally
        End Try

    End Sub

    Public Sub RenewLicence(Optional ByVal strLicenceModRen As String = "")
        ' Same steps as AddUpgradeLicence; the task string passed through decides the wizard mode.
        Try
            ''these are the main app options to support calls from
            '' an application (server), a master remote control (client)...

            'destroy anything we may have that is oustanding...
            If m_bHasToken = True AndAlso Not m_objLicenceToken Is Nothing Then
                ReturnLicenceToken()
            End If

            'then setup the initial dialog....
            m_objLicenceManagerSettings = New clsLicenceManagerSettings

            If m_objLicenceManagerSettings.Product Is Nothing Then
                m_objLicenceManagerSettings.Product = GetProduct()
            End If

            m_objLicenceManagerSettings.GetSettingsFromRegistry()

            OpenLicenceStoreFile()
            ' pop up the form.........
            ShowLicenceWizard(strLicenceModRen)

            If m_bHasToken = True Then
                RequestLicenceToken(m_strProduct)
            End If


        Catch ex As Exception
        Finally
        End Try

    End Sub

    Public Function ChangeLicenceStore() As Boolean
        ' Lets the user pick another store file and re-requests a token if one was held. With no
        ' settings object, the first access throws and the empty handler leaves the result False.
        Try
            If m_objLicenceManagerSettings.Product Is Nothing Then
                m_objLicenceManagerSettings.Product = GetProduct()
            End If
            If m_objLicenceManagerSettings.SelectLicenceFile("Select LicenceStoreFile...") Then
                If m_bHasToken = True Then
                    RequestLicenceToken(m_strProduct)
                End If
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
        Finally
        End Try

    End Function

    Public Function GetAllLicenceTokenNames(ByRef SoftwareProduct As String) As Collection


        Try
            Return m_objLicenceStore.GetAllLicenceTokenNames(SoftwareProduct)

        Catch ex As Exception
            Return Nothing

        End Try


    End Function

    ''' <summary>
    ''' The token name is the user/machine ID under which RequestLicenceToken stored the token;
    ''' errors give Nothing.
    ''' </summary>
    Public Function GetLicenceTokenDetails(ByRef SoftwareProduct As String, ByRef tokenName As String) As clsLicenceToken

        Try
            Return m_objLicenceStore.GetLicenceTokenFromStore(SoftwareProduct, tokenName)

        Catch ex As Exception
            Return Nothing

        Finally

        End Try
    End Function

    '''<exclude/>
    Public Function GetLicenceDetailsAsString(ByRef SoftwareProduct As String) As String
        ' Reads the licence straight from the store without validation, advances DateLastUsed and
        ' stages it back without a Commit, then returns the licence's State string. Any failure,
        ' including a store that was never created, gives Nothing.
        Try
            Dim cachedLicence As New clsLicence
            cachedLicence = m_objLicenceStore.GetLicenceFromStore(SoftwareProduct)

            If CDate(cachedLicence.DateLastUsed) < CDate(myNow()) Then
                cachedLicence.DateLastUsed = myNow()
            End If

            m_objLicenceStore.SetLicenceInStore(SoftwareProduct, cachedLicence)
            GetLicenceDetailsAsString = cachedLicence.State
            cachedLicence = Nothing


        Catch ex As Exception
            Return Nothing
        Finally
        End Try

    End Function

    '''<exclude/>
    Public Function GetLicenceInfoForStartup(ByVal strSoftwareProduct As String) As String
        ' Builds a one-line summary from the ExpiryDate, Seats and IsStandAlone attributes of the
        ' State XML. Example: Seats "3" with IsStandAlone not "true" gives "3 network seat(s) -
        ' licence expires " followed by the date.
        Try
            Dim myLicence As New clsLicence
            myLicence = m_objLicenceStore.GetLicenceFromStore(strSoftwareProduct)
            Dim myReturn As String
            Dim expiryDate As Date
            Dim lic As Integer
            Dim xmldoc As New XmlDocument()
            ' LoadXml throws on a State that is not well-formed, and the attribute strings are
            ' converted implicitly to Date and Integer, so a malformed or missing value also
            ' throws; either way the method returns Nothing.
            xmldoc.LoadXml(myLicence.State)
            If xmldoc IsNot Nothing Then
                expiryDate = xmldoc.DocumentElement.GetAttribute("ExpiryDate").ToString()
                lic = xmldoc.DocumentElement.GetAttribute("Seats").ToString()

                If xmldoc.DocumentElement.GetAttribute("IsStandAlone").ToString.ToLower = "true" Then
                    myReturn = CStr(lic) & " stand alone licence - licence expires " & CStr(expiryDate)
                Else
                    myReturn = CStr(lic) & " network seat(s) - licence expires " & CStr(expiryDate)
                End If
            Else
                myReturn = "Could not retrieve Licence Status"
            End If


            ' The same forward-only DateLastUsed update as GetLicenceDetails, staged without a
            ' Commit.
            If CDate(myLicence.DateLastUsed) < CDate(myNow()) Then
                myLicence.DateLastUsed = myNow()
            End If

            m_objLicenceStore.SetLicenceInStore(strSoftwareProduct, myLicence)

            Return myReturn

        Catch ex As Exception
            Return Nothing
        Finally
        End Try

    End Function
    ''' <summary>
    ''' GetLicenceStatus returns a string indicting one of the following states...
    ''' 		1	Your subscription will expire on xx/xx/xxxx, in x days time.
    ''' 		2	Your subscription to xxxxxxxxxxxx will expire on xx/xx/xxxx, in x days time.
    ''' 		3	Your subscription has expired. You are in your grace period which will expire soon.
    ''' 		4	Your subscription has expired.	You may no longer use the software.	
    ''' </summary>
    ''' <param name="strSoftwareProduct"></param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function GetLicenceStatus(ByVal strSoftwareProduct As String) As String
        ' Reads ExpiryDate, GracePeriod and ReminderPeriod from the State XML and returns the
        ' first message whose test holds, in the order below. Unlike the other date checks here,
        ' it uses Now rather than myNow.
        Try
            Dim myLicence As New clsLicence
            myLicence = m_objLicenceStore.GetLicenceFromStore(strSoftwareProduct)
            Dim myReturn As String
            Dim expiry As Date
            Dim grace As Integer
            Dim reminder As Integer
            Dim xmldoc As New XmlDocument()
            xmldoc.LoadXml(myLicence.State)
            If xmldoc IsNot Nothing Then
                expiry = xmldoc.DocumentElement.GetAttribute("ExpiryDate").ToString()
                grace = xmldoc.DocumentElement.GetAttribute("GracePeriod").ToString()
                reminder = xmldoc.DocumentElement.GetAttribute("ReminderPeriod").ToString()
                ' Example: grace 0, reminder 30, expiry 10 days ahead. The first test fails
                ' because now is before expiry, the second fails because expiry is not past, and
                ' the third holds, giving the last-month message.
                If Now().AddDays(grace) > expiry Then
                    myReturn = "Your subscription has expired."
                ElseIf expiry < Now() And expiry.AddDays(-grace) > Now() Then
                    myReturn = "You are in your grace period which will expire soon."
                ElseIf expiry.AddDays(-reminder) < Now() And expiry > Now() Then
                    myReturn = "You are in the last month of your subscription."
                Else
                    myReturn = "Your subscription will expire on " & expiry.ToLongDateString
                End If
            Else
                myReturn = "Could not retrieve Licence Status"
            End If

            If CDate(myLicence.DateLastUsed) < CDate(myNow()) Then
                myLicence.DateLastUsed = myNow()
            End If

            m_objLicenceStore.SetLicenceInStore(strSoftwareProduct, myLicence)

            Return myReturn
        Catch ex As Exception
            Return Nothing

        Finally
        End Try

    End Function
    ''' <summary>
    ''' False when the settings are missing or no file exists at LicenceFilePath.
    ''' </summary>
    Private Function LicenceFileExists() As Boolean

        If m_objLicenceManagerSettings IsNot Nothing Then
            If System.IO.File.Exists(m_objLicenceManagerSettings.LicenceFilePath) = False Then
                'create a new licence store
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Flushes and commits in one call, whereas the flush inside RequestLicenceToken relies on that
    ''' method's later Commit.
    ''' </summary>
    Public Sub FlushZombies(ByRef strSoftwareProduct As String)
        Try
            m_objLicenceStore.FlushZombies(strSoftwareProduct)
            m_objLicenceStore.Commit()
        Catch ex As Exception

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Makes a new settings object carrying only the directory, drive, file name, backup path and
    ''' product. The product object is shared, not cloned, and a Nothing source gives Nothing.
    ''' </summary>
    Private Function CopySettings(ByRef sourceSettings As clsLicenceManagerSettings) As clsLicenceManagerSettings

        Dim m_tempSettings As clsLicenceManagerSettings

        Try
            m_tempSettings = New clsLicenceManagerSettings
            m_tempSettings.LicenceFileDirectory = sourceSettings.LicenceFileDirectory
            m_tempSettings.LicenceFileDrive = sourceSettings.LicenceFileDrive
            m_tempSettings.LicenceFileName = sourceSettings.LicenceFileName
            m_tempSettings.BackupPath = sourceSettings.BackupPath
            m_tempSettings.Product = sourceSettings.Product

            Return m_tempSettings
        Catch ex As Exception
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Any drive value not starting with two backslashes counts as local. For a UNC value such as
    ''' \\SERVER\share, Split gives empty, empty, SERVER and share, and element 2 is compared
    ''' case-insensitively with this machine's name. A value shorter than two characters makes
    ''' Substring throw, which AuthenticateLicence's handler turns into False.
    ''' </summary>
    Private Function CheckLicenceDriveIsLocal(ByVal strDrive As String) As Boolean
        Dim myDrive As String = System.Environment.MachineName
        Dim compName As String = ""
        If strDrive.Substring(0, 2) <> "\\" Then
            Return True
        Else
            Dim compParts As String()
            compParts = strDrive.Split("\")
            If compParts IsNot Nothing Then
                compName = compParts(2)
            End If
            If compName.ToUpper = myDrive.ToUpper Then
                Return True
            Else
                Return False
            End If

        End If

    End Function

    ''' <summary>
    ''' Returns True without checking for product names containing the substring tested. Otherwise
    ''' the whole-day gap between today and the expiry date picks a case: a negative gap shows the
    ''' expired dialog, a gap inside the reminder window shows a reminder, and anything else passes.
    ''' </summary>
    Private Function CheckDaysLeftToRun(ByRef ExpiryDate As String) As Boolean
        'leave perspective out of this
        If m_strProduct.Contains("Perspective") = True Or m_strProduct.Contains("perspective") = True Then
            Return True
        End If

        Try
            CheckDaysLeftToRun = False
            Dim titleText As String
            Dim msgText1 As String, msgText2 As String, msgText3 As String, msgText4 As String, msgText5 As String
            Dim myForm As frmLicenceMsgBox
            Dim strBoxTitle As String
            Dim bDisplayCheckBox As Boolean = False

            Dim dt_Today, dt_Expires As Date
            Dim productName As String
            Dim dayCount As Short 'days left till expiry - 0 (zero) = till end of 'todays date"
            dt_Today = myNow()
            dt_Expires = ExpiryDate

            ' Only the dates are subtracted, so expiry today gives 0 whatever the time. Example:
            ' today 10 March and expiry 12 March give 2.
            dayCount = (dt_Expires.Date - dt_Today.Date).TotalDays

            If m_strProduct.StartsWith("ContractAdministrator") Then
                productName = "QUAVOVEX Contract Administrator"
            Else
                productName = m_strProduct
            End If

            Select Case CShort(dayCount)
                Case Is < 0
                    titleText = "Your subscription to " & productName & " has expired."
                    msgText1 = "You may no longer use the software."
                    msgText2 = "For details on renewing your subscription please see the link below or contact" & vbNewLine & _
                    "QUAVOVEX Customer Centre on 01632 960 001."
                    If m_objLicenceManagerSettings.Product.RegProductName.Contains("DefinIT") = True Then
                        msgText2 = "For details on renewing your subscription please see the link below or contact" & vbNewLine & _
                    "BRIROVIO Bookshops Customer Centre on 01632 960 002."
                    End If
                    msgText3 = ""
                    msgText4 = ""
                    msgText5 = "More about renewing your subscription"
                    strBoxTitle = "Do you wish to renew your subscription now?"
                    bDisplayCheckBox = False
                    myForm = New frmLicenceMsgBox(titleText, msgText1, msgText2, msgText3, msgText4, msgText5, strBoxTitle, bDisplayCheckBox, LicenceStatus.LicenceExpired.ToString)
                    ' With dialogs hidden, an expired licence fails at once and no renewal is
                    ' offered.
                    If m_boolHideDialogs = True Then
                        'if set licence server object set hide dialogs to true
                        'In certain applications i/e remote console, set hide dialogs to true
                        'so that we dont trip over displaying dialog boxes
                        Return False
                    Else
                        ' Expired use continues only if the user chooses Yes and then confirms the
                        ' renewal wizard. The result travels in the function-name variable, which
                        ' was set False at the top.
                        If myForm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                            If ShowLicenceWizard(LicenceViewerTask.RenewLicence.ToString) Then
                                CheckDaysLeftToRun = True
                            End If
                        End If
                    End If

                    Exit Select

                ' The window depends on polling. In VB CInt(True) is -1, so before any poll
                ' (m_intPollCount < 1) the bound is 30 * 1 = 30 days; once polling has started,
                ' CInt(False) is 0 and only the expiry day itself triggers a reminder. Example: 12
                ' days left gives a reminder at startup but passes silently on every poll.
                Case Is <= (30 * Math.Abs(CInt(m_intPollCount < 1)))
                    If Me.IsWarningCheckBoxTicked = True Then
                        Return True
                    End If
                    titleText = "Warning - your subscription will soon expire."
                    msgText1 = "Your subscription to " & productName & " will expire on " & CStr(ExpiryDate) & "," & vbNewLine & "in " & CStr(dayCount) & " day(s) time."
                    msgText2 = "For details on renewing your subscription please see the link below or contact" & vbNewLine & _
                    "QUAVOVEX Customer Centre on 01632 960 001."
                    If m_objLicenceManagerSettings.Product.RegProductName.Contains("DefinIT") = True Then
                        msgText2 = "For details on renewing your subscription please see the link below or contact" & vbNewLine & _
                    "BRIROVIO Bookshops Customer Centre on 01632 960 002."
                    End If

                    msgText3 = ""
                    msgText4 = "Select No to continue using the software."
                    msgText5 = "More about renewing your subscription"
                    strBoxTitle = "Do you wish to renew your subscription now?"
                    bDisplayCheckBox = True
                    Dim isLicenceTest As Boolean = False

                    Try

                        'here read the value from the Registry and test if TRUE
                        'to decide if the warning message should be displayed
                        'All errors should drop to exception here...

                        'set this property to the Registry Key of the passed product
                        'This registry sub Key can be in CURRENT_USER 
                        Dim reg As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(m_objLicenceManagerSettings.RegistryKey)
                        ' A dsaWarning value of "True" under the product's registry key in
                        ' CurrentUser suppresses the reminder. A missing key or any read error
                        ' leaves it shown.
                        If reg IsNot Nothing Then
                            If reg.GetValue("dsaWarning") <> "True" Then
                                isLicenceTest = False
                            Else
                                isLicenceTest = True
                            End If
                        End If
                    Catch ex As Exception
                        isLicenceTest = False
                    Finally

                    End Try

                    ' Ticking the box sets IsWarningCheckBoxTicked and writes dsaWarning as
                    ' "True", which also silences the reminder in later sessions. Unticking only
                    ' clears the in-memory flag and leaves the registry as it was.
                    If isLicenceTest = False Then
                        'we have a local variable coming back - dont ask again
                        myForm = New frmLicenceMsgBox(titleText, msgText1, msgText2, msgText3, msgText4, msgText5, strBoxTitle, bDisplayCheckBox, LicenceStatus.LicenceInDate.ToString)
                        myForm.ShowDialog()
                        If myForm.CheckBox1.Checked = True Then
                            IsWarningCheckBoxTicked = True
                            ' set Registry key as TRUE
                            Try
                                Dim reg As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(m_objLicenceManagerSettings.RegistryKey)
                                If reg IsNot Nothing Then
                                    reg.SetValue("dsaWarning", "True")
                                End If
                            Catch ex As Exception

                            Finally

                            End Try

                        Else
                            ' set Registry key as FALSE
                            IsWarningCheckBoxTicked = False
                        End If
                    End If

                    ' The reminder never blocks use: this case returns True whatever the user
                    ' answered.
                    Return True

                Case Else
                    Return True
            End Select
        Catch ex As Exception

            Return False

        Finally

        End Try

    End Function


#Region " Constructor"

    '''<exclude/>
    Public Sub New(Optional ByVal Prod As Product = Product.ContractAdministrator)

        ' GetACP returning 65001 means the system ANSI code page is UTF-8. The message is shown
        ' and Application.Exit is requested, which returns rather than stopping here, so
        ' construction continues to the extension setup below while hasUtf8Codepage blocks later
        ' requests.
        If GetACP() = 65001 Then
            hasUtf8Codepage = True
            Dim productString As String = "QUAVOVEX Contract Administrator"
            ' Enum.GetName is used only for values other than ContractAdministrator, so the alias
            ' that shares its value never reaches it.
            If Prod <> Product.ContractAdministrator Then productString = String.Format("QUAVOVEX {0}", [Enum].GetName(GetType(clsLicenceManager.Product), Prod))

            Dim strHead = String.Format("{0} does not support a new option on this computer", productString)
            Dim strBodyText = "The default character encoding for this Windows 10 computer is currently set to UTF-8." & vbNewLine & vbNewLine &
                String.Format("If this option remains on, your licence for {0} will not operate correctly.", productString) & vbNewLine & vbNewLine &
                String.Format("However, if this option is switched off, {0} will operate normally.", productString) & vbNewLine & vbNewLine &
                "We recommend you read the help in the link below and follow the instructions to switch off this option."
            QUAVOVEXMsgBox(strHead, MsgBoxStyle.Critical, productString, strBodyText, Nothing, False, False, False, "", "Close " & productString, "", True, False)
            Application.Exit()

        End If

        ' set m_enProductType with the product - for licence store file extension
        m_enProductType = Prod
        ' The extension is assigned to STR_LICSTORE_EXTENSION, not to an instance field.
        ' ContractAdministrator and its alias leave the existing value unchanged.
        If Prod = Product.Perspective Then
            STR_LICSTORE_EXTENSION = ".persp"
        ElseIf Prod = Product.Scheduler Then
            STR_LICSTORE_EXTENSION = ".mgw"
        ElseIf Prod = Product.DefinIT Then
            STR_LICSTORE_EXTENSION = ".dit"
        End If

    End Sub

#End Region

    ''' <summary>
    ''' The values choose the store extension in the constructor and the wizard mode. TelmeVik has
    ''' the same value 2 as ContractAdministrator, so the two compare equal everywhere.
    ''' </summary>
    Public Enum Product As Integer
        Perspective = 0
        Scheduler = 1
        ContractAdministrator = 2
        DefinIT = 3
        TelmeVik = ContractAdministrator
    End Enum

End Class
