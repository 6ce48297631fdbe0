Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Imports CaltaDor
Imports Altova.Types
Imports CAFProjectStore
Imports CAFgenConsts


Partial Public Module modConvert

  ' install initializes all the SQL command strings
  ' from resources to modSQL

#Region "  SQL Commands "



#End Region

  '------------------------------------------------------------------------------
  Friend Function AdjustCrazyFormCode(ByVal objContract As CaltaDor.ContractType, ByVal strFormCode As String) As String

    '---------------------------------------------------------------
    ' conditions cause the program to force a / b / c postfix
    ' to the form code. When returing JCT98 Minor Works, the formcode
    ' will sometime indicate simple A if the schedule exists or C if
    ' it does not. The program just needs to know which to produce.
    '---------------------------------------------------------------

    Dim strReturnFormCode As String

    Dim strTrimmedFormCode As String
    Dim strMWFormCode As String

    ' strFormCode must be non-empty, because Substring with a start of Length - 1 = -1 throws. The
    ' check is case-insensitive, so "MW5b" yields "B".
    strTrimmedFormCode = strFormCode.Substring(strFormCode.Length - 1, 1).ToUpper
    If strTrimmedFormCode = "A" Or strTrimmedFormCode = "B" Or strTrimmedFormCode = "C" Then
      ' Only one trailing A, B or C is dropped. For example, "MW5A" becomes "MW5" and "MW5" stays
      ' unchanged, so repeated calls do not stack suffixes.
      strMWFormCode = strFormCode.Substring(0, strFormCode.Length - 1)
    Else
      strMWFormCode = strFormCode
    End If

    If objContract.HasContractForm Then
      With objContract.GetContractForm
        If .HasFormOfContractType Then
          ' The match is exact and case-sensitive, including the space. "JCT 98" matches but
          ' "JCT98" falls through to Case Else. With "JCT 98", "MW5A" becomes "MW5a", and the
          ' suffix is always lower case.
          Select Case .GetFormOfContractType().ToString
            Case "JCT 80", "JCT 98"
              strReturnFormCode = strMWFormCode & "a"
            Case "IFC 84", "IFC 98"
              strReturnFormCode = strMWFormCode & "b"
            Case "MW 80", "MW 98"
              strReturnFormCode = strMWFormCode & "c"
            Case Else
              ' An empty string means no code could be derived. This covers three cases: no
              ' contract form, no form-of-contract type, or an unlisted type. Callers must treat
              ' "" as no code.
              strReturnFormCode = ""
          End Select
        Else
          strReturnFormCode = ""
        End If
      End With
    Else
      strReturnFormCode = ""
    End If

    '----------------------------------
    AdjustCrazyFormCode = strReturnFormCode
    '----------------------------------

  End Function


''' <summary>
''' Fills the SimpleAddress class with values from database
''' </summary>
''' <param name="rsResults">ADO recordset with relevant values</param>
''' <remarks></remarks>
  Friend Function BuildSimpleAddress(ByVal rsResults As ADODB.Recordset) As CaltaDor.SimpleAddress

    Dim objSimpleAddress As CaltaDor.SimpleAddress

    objSimpleAddress = New CaltaDor.SimpleAddress

    With rsResults

      ' Null lines are skipped, so later lines move up. If Form Address 1 is null, Form Address 2
      ' becomes the first line, and the result holds 0 to 3 lines.
      If ISDBNull(.Fields("Form Address 1")) = False Then
        objSimpleAddress.AddAddressLine(New SchemaString(.Fields("Form Address 1").Value.ToString))
      End If
      If ISDBNull(.Fields("Form Address 2")) = False Then
        objSimpleAddress.AddAddressLine(New SchemaString(.Fields("Form Address 2").Value.ToString))
      End If
      If ISDBNull(.Fields("Form Address 3")) = False Then
        objSimpleAddress.AddAddressLine(New SchemaString(.Fields("Form Address 3").Value.ToString))
      End If

    End With ' rsResults

    '---------------------------------
    BuildSimpleAddress = objSimpleAddress
    '---------------------------------

  End Function

  Friend Function BuildComplexAddress(ByVal rsResults As ADODB.Recordset) As CaltaDor.ComplexAddress

    Dim objComplexAddress As CaltaDor.ComplexAddress
    Dim strTelNumber As String
    Dim strFaxNumber As String
    Dim strTemp As String
    Try
      objComplexAddress = New CaltaDor.ComplexAddress

      With rsResults

        ' first, the address lines //////////////////////////////////////////////
        If ISDBNull(.Fields("Post Address 1")) = False Then
          objComplexAddress.AddAddressLine(New SchemaString(.Fields("Post Address 1").Value.ToString))
        End If
        If ISDBNull(.Fields("Post Address 2")) = False Then
          objComplexAddress.AddAddressLine(New SchemaString(.Fields("Post Address 2").Value.ToString))
        End If
        If ISDBNull(.Fields("Post Address 3")) = False Then
          objComplexAddress.AddAddressLine(New SchemaString(.Fields("Post Address 3").Value.ToString))
        End If
        If ISDBNull(.Fields("Post Address 4")) = False Then
          objComplexAddress.AddAddressLine(New SchemaString(.Fields("Post Address 4").Value.ToString))
        End If
        If ISDBNull(.Fields("Post Address 5")) = False Then
          objComplexAddress.AddAddressLine(New SchemaString(.Fields("Post Address 5").Value.ToString))
        End If

        ' now, the other items //////////////////////////////////////////////
        If ISDBNull(.Fields("Post Code")) = False Then
          strTemp = .Fields("Post Code").Value.ToString
          ' Post codes are cut to their first 8 characters. A 10-character value keeps characters
          ' 1 to 8.
          If strTemp.Length > 8 Then
            strTemp = strTemp.Substring(0, 8)
          End If
          objComplexAddress.AddPostCode(New CaltaDor.PostCodeType(strTemp))
        End If
        If ISDBNull(.Fields("Telephone Number")) = False Then
          strTelNumber = .Fields("Telephone Number").Value.ToString
          ' Telephone and fax numbers are cut to their first 15 characters.
          If strTelNumber.Length > 15 Then
            strTelNumber = strTelNumber.Substring(0, 15)
          End If
          objComplexAddress.AddTelephoneNumber(New TelephoneNumberType(strTelNumber))
        End If
        If ISDBNull(.Fields("FAX Number")) = False Then
          strFaxNumber = .Fields("FAX Number").Value.ToString
          If strFaxNumber.Length > 15 Then
            strFaxNumber = strFaxNumber.Substring(0, 15)
          End If
          objComplexAddress.AddFaxNumber(New FaxNumberType(strFaxNumber))
        End If

      End With ' rsResults

      '---------------------------------
      BuildComplexAddress = objComplexAddress
      '---------------------------------

    Catch Exc As Exception
      ' Any field error returns Nothing rather than a partial address. BuildCompany passes this
      ' result straight to AddPostalAddress.
      BuildComplexAddress = Nothing
    End Try

  End Function


  Friend Function BuildContact(ByVal rsResults As ADODB.Recordset) As CaltaDor.ContactType

    Dim objContact As CaltaDor.ContactType

    objContact = New CaltaDor.ContactType

    With rsResults


      ' GlobaID ////////////////////////////////////////////////////////////
      objContact.AddGlobalID(New SchemaString(GetGuid))

      ' ContactName and Salutation
      If ISDBNull(.Fields("Contact")) = False Then
        objContact.AddContactName(New SchemaString(.Fields("Contact").Value.ToString))
      Else
        ' a null contact name is added as "", so the name
        ' is always present like the items below
        objContact.AddContactName(New SchemaString(""))
      End If
      ' Position, salutation and title are always added, as "" when null, so readers can expect
      ' them to be present.
      If ISDBNull(.Fields("Position")) = False Then
        objContact.AddContactPosition(New SchemaString(.Fields("Position").Value.ToString))
      Else
        objContact.AddContactPosition(New SchemaString(""))
      End If
      If ISDBNull(.Fields("Salutation")) = False Then
        objContact.AddContactSalutation(New SchemaString(.Fields("Salutation").Value.ToString))
      Else
        objContact.AddContactSalutation(New SchemaString(""))
      End If
      If ISDBNull(.Fields("Title")) = False Then
        objContact.AddContactTitle(New SchemaString(.Fields("Title").Value.ToString))
      Else
        objContact.AddContactTitle(New SchemaString(""))
      End If

    End With ' rsResults

    '-----------------------
    BuildContact = objContact
    '-----------------------

  End Function

  Friend Function BuildWorksAddress(ByVal rsResults As ADODB.Recordset) As CaltaDor.ContactType

    ' just extract the copany-wise items from a works address
    ' recordset, the addresses handling is trivial

    Dim objContact As CaltaDor.ContactType
    Dim objAddress As CaltaDor.ComplexAddress

    objContact = New CaltaDor.ContactType
    objAddress = New CaltaDor.ComplexAddress

    With rsResults


      ' Unlike the form and post addresses, null works lines are kept as "". This always gives
      ' exactly two lines in fixed positions.
      If ISDBNull(.Fields("Works Address 1")) = False Then
        objAddress.AddAddressLine(New SchemaString(.Fields("Works Address 1").Value.ToString))
      Else
        objAddress.AddAddressLine(New SchemaString(""))
      End If
      If ISDBNull(.Fields("Works Address 2")) = False Then
        objAddress.AddAddressLine(New SchemaString(.Fields("Works Address 2").Value.ToString))
      Else
        objAddress.AddAddressLine(New SchemaString(""))
      End If
      objContact.AddPostalAddress(objAddress)
      '-------------------------------
      If ISDBNull(.Fields("Short Title")) = False Then
        objContact.AddCompanyName(New SchemaString(.Fields("Short Title").Value.ToString))
      Else
        objContact.AddCompanyName(New SchemaString(""))
      End If

      ' The job title is stored in the contact's notes, since ContactType is filled here with
      ' company-wise items.
      If ISDBNull(.Fields("Job Title")) = False Then
        objContact.AddNotes(New SchemaString(.Fields("Job Title").Value.ToString))
      Else
        objContact.AddNotes(New SchemaString(""))
      End If
      '-------------------------------

    End With ' rsResults

    '-----------------------------
    BuildWorksAddress = objContact
    '-----------------------------

  End Function

  Friend Function BuildCompany(ByVal objDBConn As CAFgenData.clsDatabaseConnection, _
                               ByVal rsResults As ADODB.Recordset, _
                               ByVal blnDemoteIssuer As Boolean, _
                               Optional ByVal strBackupCompanyName As String = "") As CaltaDor.ContactType

    Try
      Dim objCompany As CaltaDor.ContactType = Nothing

      Dim rsCompanyDetails As ADODB.Recordset = Nothing
      Dim rsCompanyRoles As ADODB.Recordset = Nothing
      Dim strSQL As String

      If rsResults Is Nothing = False Then

        ' just check that a recordset WAS delivered to this procedure
        If rsResults.EOF = False Then
          ' assume there is only ONE THING in the recordset actually
          ' aggregating the addresses first drops into the address file

          rsResults.MoveFirst()

          ' Every row overwrites objCompany, so only the company built from the last row survives
          ' and rsResults is left at EOF. Callers that loop over the same recordset see it already
          ' consumed.
          Do Until rsResults.EOF

            With rsResults

              objCompany = New CaltaDor.ContactType

              objCompany.AddGlobalID(New SchemaString(GetGuid))

              If ISDBNull(.Fields("Company Name")) = False Then
                objCompany.AddOldCAFgenID(New SchemaString(.Fields("Company Name").Value.ToString))
              Else
                ' The old ID still gets a placeholder when the name is null, while CompanyName
                ' below is set to "".
                objCompany.AddOldCAFgenID(New SchemaString("Erronous CAFgen Contact - No Company Name"))
              End If

              If ISDBNull(.Fields("Company Name")) = False Then
                objCompany.AddCompanyName(New SchemaString(.Fields("Company Name").Value.ToString))
              Else
                objCompany.AddCompanyName(New SchemaString(""))
              End If

              If ISDBNull(.Fields("Notes")) = False Then
                objCompany.AddNotes(New SchemaString(.Fields("Notes").Value.ToString))
              Else
                objCompany.AddNotes(New SchemaString(""))
              End If

              Dim objSimpleAddress As SimpleAddress = BuildSimpleAddress(rsResults)
              objCompany.AddFormAddress(objSimpleAddress)

              Dim objComplexAddress As CaltaDor.ComplexAddress = BuildComplexAddress(rsResults)
              objCompany.AddPostalAddress(objComplexAddress)

              ' classically; and why DAO is better than ADO
              .MoveNext()

            End With 'rsResults

          Loop ' until recordset end

        End If ' EOF = false
      End If ' rsResults is nothing = false
      ' now deal with the company role

      If objCompany Is Nothing = False Then
        ' query the DB for the contact's roles.
        rsCompanyRoles = objDBConn.Execute("SELECT  CAF.* , CBT.[Type] FROM [Contact Addresses File] CAF, [Contacts By Type] CBT WHERE  CAF.[Company Name] = CBT.[Company] AND CAF.[Company Name] = " & Chr(34) & Replace(objCompany.GetCompanyName.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34), False)
        ' Every row of the joined query adds one role. A company listed under several types gets
        ' one role per type, in query order.
        Do Until rsCompanyRoles.EOF

          With rsCompanyRoles
            If ISDBNull(.Fields("Type")) = False Then
              ' only create roles from ones in this code - simply do not set them yet
              If CAFgenConsts.modPublicValues.ISSupportedRole(.Fields("Type").Value.ToString) Then
                ' if we're dealing with a client company, catch the issuer role and demote it to undefined
                If blnDemoteIssuer Then
                  ' Demotion applies only when blnDemoteIssuer is set. GetAllCompanies sets it,
                  ' and GetTheIssuer does not, so the issuer keeps its role there.
                  If .Fields("Type").Value.ToString = CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER Then
                    objCompany.AddCompanyRole(New CaltaDor.Role(CAFgenConsts.modPublicValues.STR_ROLENAME_UNDEFINED))
                  Else
                    objCompany.AddCompanyRole(New CaltaDor.Role(.Fields("Type").Value.ToString))
                  End If
                Else
                  objCompany.AddCompanyRole(New CaltaDor.Role(.Fields("Type").Value.ToString))
                End If
              End If
            Else
              objCompany.AddCompanyRole(New CaltaDor.Role("Erronous CAFgen Contact - No Company Role"))
            End If

            .MoveNext()
          End With

        Loop

        ' if no role is given, set all contacts to undefined at least.
        If objCompany.HasCompanyRole = False Then
          objCompany.AddCompanyRole(New CaltaDor.Role(CAFgenConsts.modPublicValues.STR_ROLENAME_UNDEFINED))
        End If

        ' be kind to your commodore 64 and close the recordset..
        If rsCompanyRoles.State = 1 Then
          rsCompanyRoles.Close()
        End If
        rsCompanyRoles = Nothing

      End If

      ' now, attempt to attach all the individual contacts to the
      If objCompany Is Nothing = False Then ' only dig for contacts if the company object was created
        If objCompany.HasCompanyName Then ' only if there is a company name to work from - 10/2/05
          'we need to query the db for all the contacts
          strSQL = "SELECT  CC.* FROM [Company Contacts] CC WHERE CC.[Company] = " & Chr(34) & Replace(objCompany.GetCompanyName.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34)
          rsCompanyDetails = objDBConn.Execute(strSQL, False)

          ' use the same function to build a contact as for the only occurence falling from works address file
          Do Until rsCompanyDetails.EOF
            With rsCompanyDetails

              '---------------
              Try
                ' A failure on one contact drops only that contact, and the remaining rows are
                ' still read.
                objCompany.AddContact(BuildContact(rsCompanyDetails))
              Catch Exc As Exception
              End Try
              '---------------

              .MoveNext()
            End With
          Loop

          ' close the recordset up before leaving
        End If

        If rsCompanyDetails Is Nothing = False Then
          If rsCompanyDetails.State = 1 Then
            rsCompanyDetails.Close()
          End If
          rsCompanyDetails = Nothing
        End If

      End If

      'def: just to pass the GlobalID to forms creators. if contact is nothing, then there is an orphaned contact; create a dummy company just to hold the orphan
      If objCompany Is Nothing And strBackupCompanyName <> "" Then
        objCompany = New CaltaDor.ContactType
        objCompany.AddGlobalID(New SchemaString(GetGuid))

        objCompany.AddOldCAFgenID(New SchemaString(strBackupCompanyName))

        objCompany.AddCompanyName(New SchemaString(strBackupCompanyName))

        objCompany.AddCompanyRole(New CaltaDor.Role(CAFgenConsts.modPublicValues.STR_ROLENAME_UNDEFINED))
      End If

      '------------------
      BuildCompany = objCompany
      '------------------
    Catch Exc As Exception
      ' Any error discards the whole company, including roles and contacts already gathered, and
      ' Nothing is returned.
      BuildCompany = Nothing
    End Try
  End Function

  Friend Function GetTheIssuer(ByVal objDBConn As CAFgenData.clsDatabaseConnection) As CaltaDor.ContactType

    'unused 2/19/16
    Try
      Dim rsCompany As ADODB.Recordset
      rsCompany = objDBConn.Execute(STR_SQL_CONVERT_GET_ISSUER, False)

      '----------------------------------------
      GetTheIssuer = BuildCompany(objDBConn, rsCompany, False, "")
      '----------------------------------------
    Catch Exc As Exception
      GetTheIssuer = Nothing
    End Try
  End Function

  Friend Sub GetAllCompanies(ByVal objDBConn As CAFgenData.clsDatabaseConnection, ByVal objCaltaDor As CaltaDor.CaltaDorType)
    Dim rsCompany As ADODB.Recordset = Nothing
    Try
      Dim objCompany As CaltaDor.ContactType
      ' This is an inner join, so companies without a row in Contacts By Type are never read. A
      ' company with several types appears once per type.
      rsCompany = objDBConn.Execute("SELECT  CAF.* , CBT.[Type] FROM [Contact Addresses File] CAF, [Contacts By Type] CBT where CAF.[Company Name] = CBT.[Company]", False)

      Do Until rsCompany.EOF
        With rsCompany
          ' BuildCompany reads a recordset to its end, so each company is built from its own rows,
          ' as ImportOldContactToDom builds it, and rsCompany is left on this row.
          objCompany = ImportOldContactToDom(objDBConn, New OldDBCompanyListing With {.CompanyName = rsCompany.Fields("Company Name").Value.ToString}).GetCompany()
          objCaltaDor.AddCompany(objCompany)
          objCompany = Nothing
          .MoveNext()
        End With

      Loop

      If rsCompany.State = 1 Then
        rsCompany.Close()
      End If
      rsCompany = Nothing
    Catch Exc As Exception
      If rsCompany Is Nothing = False AndAlso rsCompany.State = 1 Then
        rsCompany.Close()
      End If
    End Try

  End Sub

  Friend Sub GetAllContractForms(ByVal objDBConn As CAFgenData.clsDatabaseConnection, _
                                 ByVal objCaltaDor As CaltaDor.CaltaDorType)
    Try


      Dim intI As Integer
      Dim rsContracts As ADODB.Recordset

      rsContracts = objDBConn.Execute(STR_SQL_CONVERT_GET_FORMSOFCONTRACTS, False)

      Dim objContractForm As ContractFormType
      Dim objForm As FormDescriptor

      Do Until rsContracts.EOF
        With rsContracts

          ' create a new contract form to match the new schema
          objContractForm = New ContractFormType
          ' add it to the object
          objCaltaDor.AddContractForm(objContractForm)

          Try
            If .Fields("Contract Form") Is Nothing = False Then
              ' Each row becomes its own contract form, so duplicate rows give duplicate contract
              ' forms.
              objContractForm.AddFormOfContractType(New CaltaDor.FormOfContractType(.Fields("Contract Form").Value.ToString))
            Else
              objContractForm.AddFormOfContractType(CType(CObj(New SchemaString("")), CaltaDor.FormOfContractType))
            End If
          Catch Exc As Exception
          End Try

          .MoveNext()
        End With 'rsContract
      Loop

      If rsContracts.State = 1 Then
        rsContracts.Close()
      End If
      rsContracts = Nothing
      objContractForm = Nothing

      ' 2. Loop through Contract Forms Forms, Adding Form Code and Form Title /////////

      rsContracts = objDBConn.Execute(STR_SQL_CONVERT_GET_FORMS_CONTRACTFORMFORMS, False)

      Do Until rsContracts.EOF
        With rsContracts

          ' match the form element in the CaltaDor against the recordset
          ' if there is no match, ignore

          ' go though all the contract forms

          For intI = 0 To objCaltaDor.GetContractFormCount - 1
            ' can use intI value directly
            Try
              ' check if the CaltaDor contract form is matchable
              ' against the resordset
              If objCaltaDor.GetContractFormAt(intI).GetFormOfContractType.ToString = .Fields("Contract Form").Value.ToString Then

                ' create a new form object
                objForm = New CaltaDor.FormDescriptor
                ' form Code////////////////////////////////////////////////////////////
                objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                ' Form Ref//////////////////////////////////////////////////////////
                objForm.AddFormRef(New SchemaString(GetGuid))


                ' form Title////////////////////////////////////////////////////////////
                If .Fields("Description") Is Nothing = False Then
                  objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                Else
                  objForm.AddFormTitle(New SchemaString(""))
                End If
                ' finally, attach the new form to the contract form in the object
                objCaltaDor.GetContractFormAt(intI).AddForm(objForm)
              End If

              ' in theory, one failure to read a field could abort processing.

              ' not a problem... this happens - if (for example) the ClientText or
              ' OtherfeeCostType tables do not have codes for the current form
              ' in question
            Catch Exc As Exception
            End Try
          Next
          ' go round again
          .MoveNext()
        End With
      Loop

      If rsContracts.State = 1 Then
        rsContracts.Close()
      End If


      rsContracts = Nothing
      objForm = Nothing

    Catch Exc As Exception

    End Try

  End Sub


End Module
