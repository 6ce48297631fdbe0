' Provides exact-text checks on contract data. CompareFormCode does a case-insensitive prefix
' match between a form code and a master code. IsSupportedContractForm, IsKnownContractForm,
' ISSupportedRole and ISSupportedInstructionType test a name against fixed lists of module
' constants. The IsContract predicates read a late-bound contract's form through
' GetContractForm().GetFormOfContractType() and compare its ToString text with one or two
' constants. The functions keep no state, so they can be called in any order, but the predicates
' need Option Strict Off to compile and fail at run time if the object lacks those members.
Option Explicit On
Partial Public Module modPublicValues
#Region "Constants Used Across Modules"
    ' Helper Routines - contract code comparisons
    Public Function CompareFormCode(strCodeToTest As String, strMasterCode As String) As Boolean

        ' Both codes are upper-cased first, so the test ignores case, for example "mw" against
        ' "MW05". A Nothing argument throws here, and ToUpper follows the current culture.
        strCodeToTest = strCodeToTest.ToUpper()
        strMasterCode = strMasterCode.ToUpper()

        ' A test code longer than the master can never be its prefix, and this guard also keeps
        ' Substring from throwing ArgumentOutOfRangeException; for example "MW05X" against "MW05"
        ' returns False here.
        If (strCodeToTest.Length > strMasterCode.Length) Then
            Return False
        Else
            ' Returns True when the master starts with the test code: "MW" against "MW05" compares
            ' "MW" with "MW" and returns True. An empty test code matches any master, because
            ' Substring(0, 0) yields an empty string.
            If (strMasterCode.Substring(0, strCodeToTest.Length) = strCodeToTest) Then
                Return True
        Else
                Return False
            End If
        End If
    End Function

    ' Helper Routines - contract form support check
    Public Function IsSupportedContractForm(strContractForm As String) As Boolean
        ' Select Case on a String matches exact, case-sensitive text, unlike CompareFormCode. The
        ' first branch only lists the rejected older forms explicitly, because Case Else would
        ' also return False for them.
        Select Case strContractForm
            Case STR_CONTRACTFORM_IFC84, STR_CONTRACTFORM_JCT80, STR_CONTRACTFORM_MW80
                Return False
            ' The literal "OTHER" is accepted along with the named forms, and IsContractOther
            ' tests the same literal, so the two must be changed together.
            Case STR_CONTRACTFORM_IFC98, STR_CONTRACTFORM_JCT98, STR_CONTRACTFORM_MW98, STR_CONTRACTFORM_MW05,
                STR_CONTRACTFORM_IC05, STR_CONTRACTFORM_SBC05, STR_CONTRACTFORM_MWD05, STR_CONTRACTFORM_ICD05,
                    STR_CONTRACTFORM_MWDSCOT05, STR_CONTRACTFORM_MWSCOT05, STR_CONTRACTFORM_SBCSCOT05, STR_CONTRACTFORM_DB05, STR_CONTRACTFORM_MW16, STR_CONTRACTFORM_IC16, STR_CONTRACTFORM_SBC16,
                        STR_CONTRACTFORM_MWD16, STR_CONTRACTFORM_ICD16, STR_CONTRACTFORM_MWDSCOT16, STR_CONTRACTFORM_MWSCOT16, STR_CONTRACTFORM_SBCSCOT16, STR_CONTRACTFORM_DB16, "OTHER"
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' "Known" and "supported" are different sets. The 05 and 16 forms return False here even
    ''' though IsSupportedContractForm accepts them, and the 80, 84 and 98 forms return True here
    ''' although only the 98 ones are supported.
    ''' </summary>
    Public Function IsKnownContractForm(strContractForm As String) As Boolean
        Select Case strContractForm
            Case STR_CONTRACTFORM_IFC84, STR_CONTRACTFORM_JCT80, STR_CONTRACTFORM_MW80, STR_CONTRACTFORM_IFC98,
                STR_CONTRACTFORM_JCT98, STR_CONTRACTFORM_MW98
                Return True
        End Select

        Return False
    End Function

    ' Contract Parties Support List
    Public Function ISSupportedRole(strRoleName As String) As Boolean
        ' Exact, case-sensitive match against the role constants, so a role name that differs only
        ' in case or spacing is treated as unsupported.
        Select Case strRoleName
            Case STR_ROLENAME_ISSUER, STR_ROLENAME_CLERKOFWORKS, STR_ROLENAME_CONTRACTOR, STR_ROLENAME_EMPLOYER,
                    STR_ROLENAME_ISSUER, STR_ROLENAME_MECONSULTANT, STR_ROLENAME_PLANNING_SUPERVISOR, STR_ROLENAME_QUANTITY_SURVEYOR,
                    STR_ROLENAME_STRUCTURAL_ENGINEER, STR_ROLENAME_SUBCONTRACTOR, STR_ROLENAME_EMPLOYER_AGENT, STR_ROLENAME_ARCHITECT,
                    STR_ROLENAME_PRINCIPAL_DESIGNER
                Return True
        End Select

        ' Not found - so not supported
        Return False
    End Function

    ' Instruction Types Support List
    Public Function ISSupportedInstructionType(strInstrName As String) As Boolean
        ' Exact, case-sensitive match against the instruction-type constants; any other name,
        ' including an empty one, falls to Case Else and returns False.
        Select Case strInstrName
            Case STR_INSTRUCTIONTYPE_CLIENT_VARIATIONS, STR_INSTRUCTIONTYPE_DEMOLITION, STR_INSTRUCTIONTYPE_EXTERNAL_SERVICES,
                    STR_INSTRUCTIONTYPE_EXTERNAL_WORKS, STR_INSTRUCTIONTYPE_INTERNAL_FINISHES, STR_INSTRUCTIONTYPE_INTERNAL_SERVICES,
                    STR_INSTRUCTIONTYPE_LOOSEEQUIPMENT, STR_INSTRUCTIONTYPE_MISCELLANEOUS, STR_INSTRUCTIONTYPE_PCSUMS, STR_INSTRUCTIONTYPE_PRELIMINARIES,
                    STR_INSTRUCTIONTYPE_PROVISIONALSUMS, STR_INSTRUCTIONTYPE_SUBSTRUCTURE, STR_INSTRUCTIONTYPE_SUPERSTRUCTURE
                Return True
            Case Else
                Return False
        End Select
    End Function

    ' Contract Form Checks
    Public Function IsContractJCT80(objContract As Object) As Boolean
        ' The chain is late-bound, so a contract object without GetContractForm, or a form without
        ' GetFormOfContractType, throws at run time instead of returning False. The constant must
        ' equal the returned value's ToString text exactly, including case.
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_JCT80) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractJCT98(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_JCT98) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Matches only the 05 form. SBC16 contracts are not included here, unlike the MW and MWD
    ''' checks that also accept the 16 form.
    ''' </summary>
    Public Function IsContractSBC05(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_SBC05) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractSBCSCOT05(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_SBCSCOT05) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractMWSCOT05(objContract As Object) As Boolean
        ' Also returns True for the MWSCOT16 form. A 2016 contract therefore satisfies both this
        ' check and IsContractMWSCOT16, so a caller testing the 05 check first will route 16
        ' contracts down the 05 path. Or does not short-circuit, so the late-bound chain is always
        ' evaluated twice.
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MWSCOT05) Or (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MWSCOT16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractMWDSCOT05(objContract As Object) As Boolean
        ' Same two-form pattern as IsContractMWSCOT05: True for either the MWDSCOT05 or the
        ' MWDSCOT16 form.
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MWDSCOT05) Or (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MWDSCOT16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractMW05(objContract As Object) As Boolean
        ' True for both MW05 and MW16, so IsContractMW05 is the broader test and IsContractMW16
        ' picks out only the 2016 form.
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MW05) Or (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MW16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractMWD05(objContract As Object) As Boolean
        ' True for both MWD05 and MWD16, so a MWD16 contract passes this check as well as
        ' IsContractMWD16.
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MWD05) Or (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MWD16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractMW80(objContract As Object) As Boolean
        ' Exact match on the MW80 form, which IsSupportedContractForm rejects but
        ' IsKnownContractForm accepts.
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MW80) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractMW98(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MW98) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractIFC84(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_IFC84) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractIFC98(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_IFC98) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Exact match on SBC16 only; a SBC05 contract returns False here, and a SBC16 contract returns
    ''' False from IsContractSBC05.
    ''' </summary>
    Public Function IsContractSBC16(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_SBC16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractSBCSCOT16(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_SBCSCOT16) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Narrower than IsContractMWSCOT05, which accepts both the 05 and 16 forms; this check is True
    ''' only for MWSCOT16.
    ''' </summary>
    Public Function IsContractMWSCOT16(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MWSCOT16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractMWDSCOT16(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MWDSCOT16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractMW16(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MW16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractMWD16(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_MWD16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractIC16(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_IC16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractICD16(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_ICD16) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractDB16(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_DB16) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Exact match on IC05 only. IC16 contracts are tested separately by IsContractIC16, unlike the
    ''' combined MW checks.
    ''' </summary>
    Public Function IsContractIC05(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_IC05) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractICD05(objContract As Object) As Boolean
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_ICD05) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsContractOther(objContract As Object) As Boolean
        ' Compares with the literal "OTHER", the same text that IsSupportedContractForm accepts
        ' rather than a named constant.
        If (objContract.GetContractForm().GetFormOfContractType().ToString = "OTHER") Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function IsContractDB05(objContract As Object) As Boolean
        ' Exact match on DB05 only; a DB16 contract is recognised only by IsContractDB16.
        If (objContract.GetContractForm().GetFormOfContractType().ToString = STR_CONTRACTFORM_DB05) Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Module
