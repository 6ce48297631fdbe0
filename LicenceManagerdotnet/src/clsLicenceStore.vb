''' <summary>
''' Keeps licences in a compound storage file: under the root, one storage per software product
''' holds an encrypted LicenceDetails stream and a LicenceTokenStorage, whose streams are named by
''' user or machine id and hold encrypted token XML. OpenStore must succeed first, since every call
''' goes through m_objRootStore. GetLicenceFromStore or SetLicenceInStore then leaves the product
''' storage open in m_objLicenceStorage for the token methods. Token methods open
''' LicenceTokenStorage themselves and close it again, committing the child before its parent. Most
''' failures are swallowed and show up as Nothing, False or no effect.
''' </summary>
Public Class clsLicenceStore

    Private Const m_strClassname As String = "clsLicenceStore"

    Private m_intClassDebugID As Integer

    'this module implements the licence store

    'local variables to hold property values
    Private m_objLicenceStorage As STORAGELib.dStorage
    ''' <summary>
    ''' Root storage of the open file; Nothing until OpenStore succeeds.
    ''' </summary>
    Private m_objRootStore As STORAGELib.dStorage

    ''' <summary>
    ''' Open only during a token method; each method closes it and sets it back to Nothing on its
    ''' normal path.
    ''' </summary>
    Private m_objLicenceTokenStorage As STORAGELib.dStorage

    Private m_objLicenceTokenStream As STORAGELib.dStream
    Private m_objLicenceStream As STORAGELib.dStream

    ''' <summary>
    ''' Creates an empty storage file and closes it at once, leaving m_objRootStore Nothing, so
    ''' OpenStore must follow before anything is stored; errors are swallowed.
    ''' </summary>
    Sub CreateLicenceFile(ByRef FileName As String)
        Dim onjRootStorage As STORAGELib.dwStorage
        onjRootStorage = New STORAGELib.dwStorage
        onjRootStorage.EnableComponent("<COMPONENT-ENABLE-KEY>")

        Try
            If m_objRootStore IsNot Nothing Then
                m_objRootStore.Finalize()
            End If
            m_objRootStore = Nothing

            m_objRootStore = onjRootStorage.CreateStorageFile(FileName, 4114)
            If m_objRootStore IsNot Nothing Then
                m_objRootStore.Finalize()
            End If

            m_objRootStore = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closes and reopens the root file. A product storage that was open beforehand is reopened by
    ''' name in the new root, so the caller keeps its product context. On failure the fields may
    ''' stay Nothing and nothing is raised.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub OpenStore(ByRef FileName As String)
        Try
            Dim onjRootStorage As STORAGELib.dwStorage
            onjRootStorage = New STORAGELib.dwStorage
            onjRootStorage.EnableComponent("<COMPONENT-ENABLE-KEY>")

            Dim strProduct As String = ""

            If m_objLicenceStorage IsNot Nothing Then
                strProduct = m_objLicenceStorage.Name

                m_objLicenceStorage.Commit(0)
                m_objLicenceStorage.Finalize()

                m_objLicenceStorage = Nothing
            End If
            If m_objRootStore IsNot Nothing Then
                m_objRootStore.Finalize()
            End If

            m_objRootStore = Nothing

            GC.Collect()

            m_objRootStore = onjRootStorage.OpenStorageFile(FileName, 65602)

            ' An empty name means no product was open, so only the root is reopened.
            If strProduct <> "" Then
                m_objLicenceStorage = m_objRootStore.OpenStorage(strProduct, 65554)
            End If

            onjRootStorage = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a new product's layout: product storage, empty LicenceDetails stream and
    ''' LicenceTokenStorage. It then closes them innermost first and commits the root. Afterwards no
    ''' product is open, so GetLicenceFromStore or SetLicenceInStore must run before any token call;
    ''' a failing or duplicate name is swallowed.
    ''' </summary>
    Public Sub CreateLicenceStorage(ByRef SoftwareProduct As String)

        Try
            m_objLicenceStorage = m_objRootStore.CreateStorage(SoftwareProduct, 18)

            m_objLicenceStream = CreateLicenceStream()
            ' Both helpers create inside m_objLicenceStorage, so they must follow its assignment;
            ' each returns Nothing on failure, which the checks below allow for.
            m_objLicenceTokenStorage = Me.CreateLicenceTokenStorage

            If Not (m_objLicenceStream Is Nothing) Then
                m_objLicenceStream.Flush(0)
                m_objLicenceStream.Finalize()
            End If
            m_objLicenceStream = Nothing
            If Not (m_objLicenceTokenStorage Is Nothing) Then
                m_objLicenceTokenStorage.Commit(0)
                m_objLicenceTokenStorage.Finalize()
            End If
            m_objLicenceTokenStorage = Nothing
            If Not (m_objLicenceStorage Is Nothing) Then
                m_objLicenceStorage.Commit(0)
                m_objLicenceStorage.Finalize()
            End If
            m_objLicenceStorage = Nothing
            m_objRootStore.Commit(0)

        Catch ex As Exception

        End Try
    End Sub

    Private Function CreateLicenceTokenStorage() As STORAGELib.dStorage

        Dim objLicenceTokStorage As STORAGELib.dStorage

        Try
            ' The created handle is closed at once and the storage reopened by name; the caller
            ' commits and closes what is returned.
            m_objLicenceStorage.CreateStorage("LicenceTokenStorage", 4114).Finalize()
            objLicenceTokStorage = m_objLicenceStorage.OpenStorage("LicenceTokenStorage", 18)
            Return objLicenceTokStorage
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Opens the named product storage in place of any open one and reads its licence. The product
    ''' stays open for the token methods, and errors are rethrown.
    ''' </summary>
    Public Function GetLicenceFromStore(ByVal strProduct As String) As clsLicence

        Try
            If m_objLicenceStorage IsNot Nothing Then
                m_objLicenceStorage.Finalize()
            End If
            m_objLicenceStorage = Nothing

            m_objLicenceStorage = m_objRootStore.OpenStorage(strProduct, 65554)

            GetLicenceFromStore = Me.RefreshLicenceDetails()
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Sub SetLicenceInStore(ByVal strProduct As String, ByVal objLicence As clsLicence)
        Try
            If m_objLicenceStorage IsNot Nothing Then
                m_objLicenceStorage.Finalize()
            End If
            m_objLicenceStorage = Nothing

            m_objLicenceStorage = m_objRootStore.OpenStorage(strProduct, 65554)

            ' The Boolean result is dropped and errors are swallowed, so a failed write leaves no
            ' sign.
            Me.UpdateLicenceDetails(objLicence)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes the token to the stream named strUserMachineID in the open product, creating it if
    ''' absent. Without an open product storage the first call throws and False is returned.
    ''' </summary>
    Public Function SetLicenceTokenInStore(ByVal strProduct As String, ByVal objLicenceToken As clsLicenceToken, ByVal strUserMachineID As String) As Boolean
        'assumes requested licence has been validated
        Try
            m_objLicenceTokenStorage = m_objLicenceStorage.OpenStorage("LicenceTokenStorage", 65554)

            Dim resus As Boolean
            ' Serialising through the token's State getter stamps TimeLastPolled with now, so each
            ' write renews the time FlushZombies checks.
            resus = Me.UpdateLicenceTokenDetails(objLicenceToken, strUserMachineID)

            m_objLicenceTokenStorage.Finalize()
            m_objLicenceTokenStorage = Nothing

            m_objLicenceStorage.Commit(0)

            SetLicenceTokenInStore = resus
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns Nothing when no product storage is open, when the id's stream is missing, or when
    ''' its contents cannot be read.
    ''' </summary>
    Public Function GetLicenceTokenFromStore(ByVal strProduct As String, ByVal strUserMachineID As String) As clsLicenceToken

        Try
            m_objLicenceTokenStorage = m_objLicenceStorage.OpenStorage("LicenceTokenStorage", 65554)
            'assumes requested licence has been validated

            If m_objLicenceStorage Is Nothing Then
                GetLicenceTokenFromStore = Nothing
                Exit Function
            End If
            Dim objLicenceToken As New clsLicenceToken
            ' Init sets both times to now; the refresh then overwrites them from the stored XML.
            objLicenceToken.Init(strProduct, strUserMachineID)

            objLicenceToken = Me.RefreshLicenceTokenDetails(objLicenceToken, strUserMachineID)

            m_objLicenceTokenStorage.Commit(0)
            m_objLicenceTokenStorage.Finalize()
            m_objLicenceTokenStorage = Nothing

            m_objLicenceStorage.Commit(0)

            GetLicenceTokenFromStore = objLicenceToken
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Function CreateLicenceStream() As STORAGELib.dStream

        Try
            CreateLicenceStream = m_objLicenceStorage.CreateStream("LicenceDetails", 4114)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Function CreateLicenceTokenStream(ByVal strStreamName As String) As STORAGELib.dStream

        Try
            Return m_objLicenceTokenStorage.CreateStream(strStreamName, 4114)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads the value at offset 0 of LicenceDetails, decrypts it and lets clsLicence.State parse
    ''' it. A missing stream or a closed product storage raises to the caller.
    ''' </summary>
    Private Function RefreshLicenceDetails() As clsLicence
        Dim objLicence As New clsLicence
        Dim varLicence As Object = Nothing

        Try
            Dim objLicenceStream As STORAGELib.dStream
            objLicenceStream = m_objLicenceStorage.OpenStream("LicenceDetails", 16)
            objLicenceStream.VariantGet(0, varLicence)
            varLicence = Decrypt(CStr(varLicence))
            objLicence.State = CStr(varLicence)
            objLicenceStream.Flush(0)
            objLicenceStream.Finalize()
            RefreshLicenceDetails = objLicence

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills objLicenceToken from its stream through the State setter; on any error it returns
    ''' Nothing rather than the passed token.
    ''' </summary>
    Private Function RefreshLicenceTokenDetails(ByVal objLicenceToken As clsLicenceToken, ByVal strStreamName As String) As clsLicenceToken

        Dim varLicenceToken As Object = Nothing
        Try
            Try
                Dim objLicenceTokenStream As STORAGELib.dStream

                objLicenceTokenStream = m_objLicenceTokenStorage.OpenStream(strStreamName, 16)
                objLicenceTokenStream.VariantGet(0, varLicenceToken)
                varLicenceToken = Decrypt(CStr(varLicenceToken))
                objLicenceToken.State = varLicenceToken
                objLicenceTokenStream.Finalize()
                m_objLicenceTokenStorage.Commit(0)
                RefreshLicenceTokenDetails = objLicenceToken

            Catch ex As Exception
                'permit error to silently escape to empty token - imlpies that this token is in the store
                'but does not have a valid workstation id stream attached
                RefreshLicenceTokenDetails = Nothing
            End Try

        Catch ex As Exception
            RefreshLicenceTokenDetails = Nothing
        End Try
    End Function

    Private Function UpdateLicenceDetails(ByVal objLicence As clsLicence) As Boolean
        Try
            Dim varLicence As Object = objLicence.State
            Dim objLicenceStream As STORAGELib.dStream
            ' The stream must already exist; CreateLicenceStorage makes it.
            objLicenceStream = m_objLicenceStorage.OpenStream("LicenceDetails", 17)
            varLicence = Encrypt(CStr(varLicence))
            objLicenceStream.VariantPut(0, varLicence)
            objLicenceStream.Flush(0)
            objLicenceStream.Finalize()
            m_objLicenceStorage.Commit(0)
            UpdateLicenceDetails = True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function UpdateLicenceTokenDetails(ByVal objLicenceToken As clsLicenceToken, ByVal strStreamName As String) As Boolean

        Try
            Dim objLicenceTokenStream As STORAGELib.dStream
            Dim varLicenceToken As Object = objLicenceToken.State

            Try
                ' A failed open is taken to mean the stream does not exist yet, so it is created,
                ' closed and reopened the same way before the write.
                objLicenceTokenStream = m_objLicenceTokenStorage.OpenStream(strStreamName, 17)
            Catch ex As Exception
                objLicenceTokenStream = Me.CreateLicenceTokenStream(strStreamName)
                objLicenceTokenStream.Finalize()
                objLicenceTokenStream = Nothing
                objLicenceTokenStream = m_objLicenceTokenStorage.OpenStream(strStreamName, 17)
            End Try
            varLicenceToken = Encrypt(CStr(varLicenceToken))
            objLicenceTokenStream.VariantPut(0, varLicenceToken)
            objLicenceTokenStream.Flush(0)
            objLicenceTokenStream.Finalize()
            objLicenceTokenStream = Nothing
            m_objLicenceTokenStorage.Commit(0)
            UpdateLicenceTokenDetails = True
            Exit Function

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counts token-type entries in the open product's LicenceTokenStorage by directory index until
    ''' type 0 comes back; an error leaves the default result 0.
    ''' </summary>
    Public Function TokenCount(ByRef SoftwareProduct As String) As Int16
        'NOTE: we no longer have the LicenceTokenStorage open when this occurs
        Try
            Dim n As Int16 = 0
            m_objLicenceTokenStorage = m_objLicenceStorage.OpenStorage("LicenceTokenStorage", 65552)
            Dim m As Int16
            Do
                m_objLicenceTokenStorage.Directory(n, m)
                If m = 0 Then 'end of store
                    Exit Do
                ElseIf m = 2 Then 'token found
                    n += 1
                End If
            Loop

            TokenCount = n


            m_objLicenceTokenStorage.Finalize()
            m_objLicenceTokenStorage = Nothing
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Commits the root so changes committed into it by product storages are kept; errors are
    ''' swallowed.
    ''' </summary>
    Public Sub Commit()
        Try

            m_objRootStore.Commit(0)
        Catch ex As Exception

        End Try
    End Sub


    Public Function FlushZombies(ByRef SoftwareProduct As String)
        'NOTE: we no longer have the LicenceTokenStorage or LicenceStorage open when this occurs
        Try
            Dim objLicenceToken As clsLicenceToken
            Dim intTokennCount As Integer = 0
            Dim strToken As String
            Dim iType As Short

            myNow()

            Dim dtAge As String = FormatAsMyNow(Now.AddMinutes(-20)) 'minutes prior to which tokens are zombies: match this to the AppStart polling time
            Dim xmlToken As System.Xml.XmlDocument = New System.Xml.XmlDocument

            Do
                If m_objLicenceTokenStorage IsNot Nothing Then m_objLicenceTokenStorage.Finalize()
                m_objLicenceTokenStorage = Nothing
                ' Reopened on every pass so each directory read sees the storage after the last
                ' removal was committed.
                m_objLicenceTokenStorage = m_objLicenceStorage.OpenStorage("LicenceTokenStorage", 65554)

                strToken = m_objLicenceTokenStorage.Directory(intTokennCount, iType)
                If (iType = 0) Then Exit Do

                objLicenceToken = New clsLicenceToken
                objLicenceToken.Init(SoftwareProduct, strToken)
                objLicenceToken = Me.RefreshLicenceTokenDetails(objLicenceToken, strToken)
                ' CDate parses both sides with the current culture. Example: at 10:30 the cutoff
                ' is 10:10, so a token last polled at 10:05 is destroyed and one polled at 10:15
                ' is kept.
                If CDate(objLicenceToken.TimeLastPolled) < CDate(dtAge) Then
                    ' The index is not advanced after a removal, so the same position is read
                    ' again; it moves on only past a kept token.
                    m_objLicenceTokenStorage.DestroyElement(strToken)
                    m_objLicenceTokenStorage.Commit(0)
                Else
                    intTokennCount += 1
                End If

            Loop

            m_objLicenceStorage.Commit(0)
            m_objLicenceTokenStorage.Finalize()
            m_objLicenceTokenStorage = Nothing
            Me.Commit()


        Catch ex As Exception
            If (m_objLicenceStorage IsNot Nothing) Then
                m_objLicenceStorage.Commit(0)
                m_objLicenceTokenStorage.Finalize()
            End If
            m_objLicenceTokenStorage = Nothing
            Me.Commit()
        End Try
    End Function

    ''' <summary>
    ''' Removes the userID stream from the open product's token storage and commits up to the
    ''' product storage; the root is left to Commit. Errors, including an unknown id, are swallowed.
    ''' </summary>
    Public Sub DeleteLicenceTokenStream(ByRef SoftwareProduct As String, ByRef userID As String)
        Try
            'located specific token by iUserMacID stream
            m_objLicenceTokenStorage = m_objLicenceStorage.OpenStorage("LicenceTokenStorage", 65554)
            m_objLicenceTokenStorage.DestroyElement(userID)
            m_objLicenceTokenStorage.Commit(0)
            m_objLicenceTokenStorage.Finalize()
            m_objLicenceTokenStorage = Nothing
            m_objLicenceStorage.Commit(0)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists type 1 root entries by index, and the walk ends at the first type 0 or 2 entry, so
    ''' storages after a stream entry are not listed. Needs OpenStore, and errors propagate.
    ''' </summary>
    Public Function GetAllLicenceNames() As Collection
        Dim i As Int16
        Dim colLicences As Collection = New Collection
        Dim strValue As String
        Dim TOD As Short
        'Read in the licences, adding the product name to collection
        i = 0
        Do
            strValue = m_objRootStore.Directory(i, TOD)
            If TOD = 0 Or TOD = 2 Then 'end of store
                Exit Do
            ElseIf TOD = 1 Then 'must be a storage/directory
                colLicences.Add(strValue)
            End If
            i += 1
        Loop

        GetAllLicenceNames = colLicences
    End Function

    Public Function GetAllLicenceTokenNames(ByRef SoftwareProduct As String) As Collection
        Dim i As Int16
        Dim colKeys As Collection = New Collection
        Dim strValue As String
        Dim [type] As Short

        ' SoftwareProduct is only used when no product is open; an already open product is listed
        ' even if it differs.
        If (m_objLicenceStorage Is Nothing) Then
            m_objLicenceStorage = m_objRootStore.OpenStorage(SoftwareProduct, 65554)
        End If

        m_objLicenceTokenStorage = m_objLicenceStorage.OpenStorage("LicenceTokenStorage", 65554)

        i = 0
        Do
            ' The walk ends at the first type 0 or 1 entry, and errors propagate as there is no
            ' handler.
            strValue = m_objLicenceTokenStorage.Directory(i, [type])

            If [type] = 0 Or [type] = 1 Then 'end of store
                Exit Do
            ElseIf [type] = 2 Then 'must be a stream
                colKeys.Add(strValue)
            End If
            i += 1
        Loop

        m_objLicenceTokenStorage.Finalize()
        m_objLicenceTokenStorage = Nothing

        GetAllLicenceTokenNames = colKeys
    End Function

    <CLSCompliant(False)>
    Public ReadOnly Property licenceTokenStorage() As STORAGELib.dStorage
        Get
            licenceTokenStorage = m_objLicenceTokenStorage
        End Get
    End Property


    <CLSCompliant(False)>
    Public ReadOnly Property licenceTokenStream() As STORAGELib.dStream
        Get
            licenceTokenStream = m_objLicenceTokenStream
        End Get
    End Property


    Public ReadOnly Property ClassDebugID() As Integer
        Get
            ClassDebugID = m_intClassDebugID
        End Get
    End Property
End Class
