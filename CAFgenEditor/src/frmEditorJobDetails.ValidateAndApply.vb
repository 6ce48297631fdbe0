' Validates the job-details inputs and writes them into the contract object model held by the
' form. ValidateData runs a fixed series of mandatory-field checks, colours each failing control,
' records it in InvalidFields and builds a message for the caller through its ByRef argument.
' ApplyChangesToDOM replaces each contract element by removing any existing copy and adding a
' fresh one built from the controls, using BuildWorks and other builders, then refreshes the
' status panel. Option Compare Text makes every string comparison and Select Case here
' case-insensitive, so "custom logo" matches "Custom logo".
Option Compare Text

Imports CaltaDor
Imports CAFgenConsts
Imports SynoNia
Imports Altova.Types

Partial Public Class frmEditorJobDetails
    Inherits System.Windows.Forms.Form

#Region "Members et al"

#End Region

    ''' <summary>
    ''' Returns True only when every check passes. strErr is overwritten with a header, and each
    ''' failing check appends one line, so several failures are reported together.
    ''' </summary>
    Public Overloads Function ValidateData(ByRef strErr As String) As Boolean

        ' Rebuilt on every call, so controls that failed an earlier run but pass now are not kept
        ' in the list.
        InvalidFields = New List(Of Control)

        Try
            Dim bAns = True
            strErr = "The following fields are mandatory:" & vbCrLf & vbCrLf

            ' The placeholder text "Choose location..." counts the same as an empty box, so a
            ' custom logo needs a real path.
            If (cboLogoOption.Text = "Custom logo" AndAlso (txtLogoLocation.Text = "Choose location..." Or txtLogoLocation.Text = "")) Then
                DrawBorder(txtLogoLocation, Color.Red)
                txtLogoLocation.BackColor = m_objCP.ValidationError
                InvalidFields.Add(txtLogoLocation)
                bAns = False
                strErr &= "Please select the location of the custom logo" & vbCrLf

            Else
                txtLogoLocation.BackColor = Color.White
            End If

            ' A free-text contract form name is required only when the contract form picker shows
            ' "OTHER".
            If (cmdPickContractForm.Text = "OTHER" AndAlso txtOther.Text = "") Then
                DrawBorder(txtOther, Color.Red)
                txtOther.BackColor = m_objCP.ValidationError
                InvalidFields.Add(txtOther)
                bAns = False
                strErr &= "Please enter a Contract Form (other)" & vbCrLf

            Else
                txtOther.BackColor = Color.White
            End If

            If (txtJobRef.Text = "") Then
                DrawBorder(txtJobRef, Color.Red)
                txtJobRef.BackColor = m_objCP.ValidationError
                InvalidFields.Add(txtJobRef)
                bAns = False
                strErr &= "Please enter a Job Reference." & vbCrLf

            Else
                txtJobRef.BackColor = Color.White
            End If

            If (txtWorksShortDesc.Text = "") Then
                DrawBorder(txtWorksShortDesc, Color.Red)
                txtWorksShortDesc.BackColor = m_objCP.ValidationError
                InvalidFields.Add(txtWorksShortDesc)
                bAns = False
                strErr &= "Please enter a Job Title." & vbCrLf

            Else
                txtWorksShortDesc.BackColor = Color.White
            End If

            ' If SelectedItem is not a clsComboItem, TryCast yields Nothing and reading Tag
            ' throws. The Catch block then returns False with the exception text instead of the
            ' contract-form message.
            If (TryCast(cmdPickContractForm.SelectedItem, clsComboItem)).Tag Is Nothing Then
                DrawBorder(cmdPickContractForm, Color.Red)
                cmdPickContractForm.BackColor = m_objCP.ValidationError
                InvalidFields.Add(cmdPickContractForm)
                bAns = False
                strErr &= "Please select a Contract Form." & vbCrLf

            Else
                cmdPickContractForm.BackColor = Color.White
            End If

            ' The employer and contractor pickers hold their chosen party in Tag, and Nothing
            ' means none has been picked.
            If (cmdPickEmployer.Tag Is Nothing) Then
                DrawBorder(cmdPickEmployer, Color.Red)
                cmdPickEmployer.BackColor = m_objCP.ValidationError
                InvalidFields.Add(cmdPickEmployer)
                bAns = False
                strErr &= "Please select an Employer." & vbCrLf

            Else
                cmdPickEmployer.BackColor = Color.White
            End If

            If (cmdPickContractor.Tag Is Nothing) Then
                DrawBorder(cmdPickContractor, Color.Red)
                cmdPickContractor.BackColor = m_objCP.ValidationError
                InvalidFields.Add(cmdPickContractor)
                bAns = False
                strErr &= "Please select a Contractor." & vbCrLf

            Else
                cmdPickContractor.BackColor = Color.White
            End If

            ' This check marks no field and adds nothing to InvalidFields. It only clears the
            ' result and adds a message.
            If (CDec(txtAdvancePayment.Text) > CDec(txtContractSum.Text)) Then
                ' For example, an advance of 1500 against a sum of 1000 fails. Equal values pass
                ' because the test is strictly greater. Text that CDec cannot parse, such as an
                ' empty box, throws into the Catch block instead.
                bAns = False
                strErr &= "Advance payment cannot be more then the Contract Sum." & vbCrLf
            End If

            ' The closing line is appended whether or not validation passed, so strErr is only
            ' meaningful to show when the result is False.
            strErr += vbCrLf & "Please complete these field(s)."
            Return bAns

        Catch ex As Exception
            ' Controls checked before the exception keep their red marking, and strErr keeps the
            ' messages gathered so far.
            strErr &= ex.Message & vbCrLf
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each element is removed before it is re-added, so the contract holds one copy of each. On
    ''' any exception a message box is shown and False returned, and steps already done are not
    ''' undone, leaving the contract partly updated.
    ''' </summary>
    Public Function ApplyChangesToDOM() As Boolean

        Try

            With m_objContract
                If .HasReference Then .RemoveReference()
                .AddReference(New SchemaString(txtJobRef.Text))

                If .HasContractForm Then .RemoveContractForm()


                Dim objCBI As clsComboItem
                objCBI = TryCast(cmdPickContractForm.SelectedItem, clsComboItem)

                ' A standard form takes the Tag entry for the selected revision. "OTHER" always
                ' takes the "2016" entry, whatever revision is selected.
                If objCBI.Text <> "OTHER" Then
                    .AddContractForm(TryCast(objCBI.Tag(SelectedContractRevision), ContractFormType))
                Else
                    .AddContractForm(TryCast(objCBI.Tag("2016"), ContractFormType))
                End If


                If .HasIsDemoJob Then .RemoveIsDemoJob()
                .AddIsDemoJob(New SchemaBoolean(IsDummyJob))

                If .HasIsConvertedJob Then .RemoveIsConvertedJob()
                .AddIsConvertedJob(New SchemaBoolean(IsConvertedJob))

                If .HasIsArchivedJob Then .RemoveIsArchivedJob()
                .AddIsArchivedJob(New SchemaBoolean(IsArchivedJob))

                If .HasIsJobInProgress Then .RemoveIsJobInProgress()
                .AddIsJobInProgress(New SchemaBoolean(IsJobInProgress))

                ' The output directory is stored on the project object, not on the contract.
                If m_objProject.HasOutputDirectory Then m_objProject.RemoveOutputDirectory()
                If (txtOutputLocation.Text IsNot Nothing) Then m_objProject.AddOutputDirectory(New SchemaString(txtOutputLocation.Text))

                If .HasCurrency Then .RemoveCurrency()
                Dim ucurrency As CurrencyEnum
                Dim eurocurrency As CurrencyEnum
                Dim usdcurrency As CurrencyEnum
                ' The currency is chosen by the first character only: "£" gives gbp, "€" gives eur
                ' and anything else gives usd. An empty box makes Substring throw into the Catch
                ' block.
                If cboCurrency.Text.Substring(0, 1) = "£" Then
                    ucurrency = New CurrencyEnum("gbp")
                    .AddCurrency(ucurrency)

                ElseIf cboCurrency.Text.Substring(0, 1) = "€" Then
                    eurocurrency = New CurrencyEnum("eur")
                    .AddCurrency(eurocurrency)
                Else
                    usdcurrency = New CurrencyEnum("usd")
                    .AddCurrency(usdcurrency)
                End If

                ' Both issuer logo flags are cleared first, so each named branch below re-adds
                ' exactly one of each.
                If m_objContract.GetIssuer.HasIsCustomLogo Then m_objContract.GetIssuer.RemoveIsCustomLogo()
                If m_objContract.GetIssuer.HasIsRIBACrestHidden Then m_objContract.GetIssuer.RemoveIsRIBACrestHidden()

                ' "None" means custom logo False and crest hidden True, "RIBA crest" means False
                ' and False, and "Custom logo" means True and True. The logo path is stored in
                ' every case. An unknown option adds neither flag and only shows a message, and
                ' the method continues.
                Select Case cboLogoOption.Text

                    Case "None"

                        Dim objIsCustomLogo As New IsCustomLogoType

                        objIsCustomLogo.AddFileLocation(New SchemaString(txtLogoLocation.Text))
                        objIsCustomLogo.setValue(New SchemaBoolean(False))
                        m_objContract.GetIssuer.AddIsCustomLogo(objIsCustomLogo)

                        m_objContract.GetIssuer.AddIsRIBACrestHidden(New SchemaBoolean(True))

                    Case "RIBA crest"

                        Dim objIsCustomLogo As New IsCustomLogoType

                        objIsCustomLogo.AddFileLocation(New SchemaString(txtLogoLocation.Text))
                        objIsCustomLogo.setValue(New SchemaBoolean(False))
                        m_objContract.GetIssuer.AddIsCustomLogo(objIsCustomLogo)

                        m_objContract.GetIssuer.AddIsRIBACrestHidden(New SchemaBoolean(False))

                    Case "Custom logo"

                        Dim objIsCustomLogo As New IsCustomLogoType

                        objIsCustomLogo.AddFileLocation(New SchemaString(txtLogoLocation.Text))
                        objIsCustomLogo.setValue(New SchemaBoolean(True))
                        m_objContract.GetIssuer.AddIsCustomLogo(objIsCustomLogo)

                        m_objContract.GetIssuer.AddIsRIBACrestHidden(New SchemaBoolean(True))

                    Case Else
                        MsgBox("no thing in select for form display option")

                End Select



                ' The works element is rebuilt from the works fields each time; see BuildWorks.
                If .HasWorks Then .RemoveWorks()
                .AddWorks(BuildWorks)

                If .HasContractConditions Then .RemoveContractConditions()
                .AddContractConditions(BuildContractConditions)

                ' Job-in-progress forms are replaced only when the flag just written is True and
                ' the button is enabled. Otherwise any existing forms are left unchanged.
                If .GetIsJobInProgress.Value And cmdJobInProgress.Enabled Then
                    If .HasJobInProgressForms Then .RemoveJobInProgressForms()
                    .AddJobInProgressForms(BuildJIPFormLib())
                End If

                ' This runs after the contract form has been re-added, so it writes to the new
                ' form. The text from txtOther is stored even when the selected form is not
                ' "OTHER".
                If .GetContractForm.HasGenericContractName Then .GetContractForm.RemoveGenericContractName()
                .GetContractForm.AddGenericContractName(New SchemaString(txtOther.Text))

                If .HasContractRevision Then .RemoveContractRevision()
                .AddContractRevision(New SchemaString(SelectedContractRevision))

            End With

            ' Reached only when every step succeeds, so the panel shows the updated contract.
            PopulateCurrentStatusPanel()

            Return True

        Catch ex As Exception
            ' The wrapper's message is the context prefix, and the inner message is appended so
            ' the user sees both.
            Dim ex1 = New Exception("frmJobDetails.ApplyChangesToDOM:", ex)
            MsgBox(ex1.Message & " " & ex.Message)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Maps the works fields into a contact record: the short description becomes CompanyName, the
    ''' long description becomes Notes, and the address, phone, fax, postcode and email follow.
    ''' Returns Nothing if any constructor throws.
    ''' </summary>
    Private Function BuildWorks() As ContactType

        Try

            Dim retWorks As New ContactType
            retWorks.AddCompanyName(New SchemaString(txtWorksShortDesc.Text))
            retWorks.AddNotes(New SchemaString(txtWorksDesc.Text))

            Dim retAddr As New CaltaDor.ComplexAddress
            ' All five address lines are added even when blank, so each line keeps its position in
            ' the stored address.
            retAddr.AddAddressLine(New SchemaString(txtWorksAddr1.Text))
            retAddr.AddAddressLine(New SchemaString(txtWorksAddr2.Text))
            retAddr.AddAddressLine(New SchemaString(txtWorksAddr3.Text))
            retAddr.AddAddressLine(New SchemaString(txtWorksAddr4.Text))
            retAddr.AddAddressLine(New SchemaString(txtWorksAddr5.Text))
            retAddr.AddTelephoneNumber(New TelephoneNumberType(txtWorksPhoneNo.Text))
            retAddr.AddFaxNumber(New FaxNumberType(txtWorksFaxNo.Text))
            retAddr.AddPostCode(New PostCodeType(txtWorksPostCode.Text))

            retWorks.AddPostalAddress(retAddr)

            retWorks.AddContactEmailAddress(New SchemaString(txtEmail.Text))

            Return retWorks

        Catch ex As Exception
            Return Nothing
        End Try

    End Function


End Class
