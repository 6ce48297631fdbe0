' Form-code, contract and formatting rules of CAFgenConsts.modPublicValues that the editors,
' reports and the main window rest on.
Public Class FormRulesTests

    ''' <summary>
    ''' CompareFormCode(code, master) holds when code, ignoring case, is a prefix of master. So an
    ''' empty code matches any master, while a longer code or a different form number does not.
    ''' </summary>
    <Fact>
    Public Sub CompareFormCode_IsCaseInsensitivePrefixOfMasterCode()
        Assert.True(CompareFormCode("jct 98 f809a", "JCT 98 F809a"))
        Assert.True(CompareFormCode("JCT 98", "JCT 98 F809a"))
        Assert.True(CompareFormCode("", "JCT 98 F809a"))
        Assert.False(CompareFormCode("JCT 98 F809ax", "JCT 98 F809a"))
        Assert.False(CompareFormCode("JCT 98 F810a", "JCT 98 F809a"))
    End Sub

    <Fact>
    Public Sub GetFormType_MapsStoredCodesOfEachFamily()
        ' Stored codes of each family map to their own type. A code no rule knows gives Undefined.
        Assert.Equal(FormType.ArchitectsInstructionOther, GetFormType("OTHER G509a"))
        Assert.Equal(FormType.ArchitectsInstructionJCT, GetFormType("JCT 98 F809a"))
        Assert.Equal(FormType.ACAInstructionMW16, GetFormType(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16))
        Assert.Equal(FormType.InstructionDB05, GetFormType(STR_FORMCODE_INSTRUCTION_DB05))
        ' The 1980s editions share one instruction type, except for cancellation.
        Assert.Equal(FormType.ArchitectsInstruction80, GetFormType("JCT 80 F809a"))
        Assert.Equal(FormType.ArchitectsInstruction80, GetFormType("IFC 84 F809b"))
        Assert.Equal(FormType.ArchitectsInstruction80, GetFormType("MW 80 F809c"))
        ' F812b maps to the partial possession type named for JCT 80 even under an IFC 84 code,
        ' while F856b has a cancellation type of its own.
        Assert.Equal(FormType.PartialPossessionJCT80, GetFormType("IFC 84 F812b"))
        Assert.Equal(FormType.CancellationIFC84, GetFormType("IFC 84 F856b"))
        Assert.Equal(FormType.Undefined, GetFormType("XYZ 99 F000z"))
    End Sub

    <Fact>
    Public Sub IsFormAndContractFormLists_TellEditionsApart()
        ' An MWD 05 code passes the MWD check but not the MW 05 one, so MW 05 is not matched just
        ' because the code starts with MW.
        Assert.True(IsFormMWD05("MWD 05 F509e"))
        Assert.False(IsFormMW05("MWD 05 F509e"))
        Assert.True(IsFormMWDSCOT16("MWD/SCOT 16 F509"))
        Assert.True(IsFormJCT98("JCT 98 F809a"))
        ' A bare family name with no form number is not taken as a JCT 98 form.
        Assert.False(IsFormJCT98("JCT"))
        Assert.True(IsFormOther("OTHER G509a"))
        Assert.True(IsSupportedContractForm("MW/SCOT 16"))
        ' Supported and known are separate lists: JCT 80 is known but not supported, and IC 05 is
        ' not even known.
        Assert.False(IsSupportedContractForm("JCT 80"))
        Assert.True(IsKnownContractForm("JCT 80"))
        Assert.False(IsKnownContractForm("IC 05"))
    End Sub

    ''' <summary>
    ''' Wraps a minimal XML document holding only the form of contract in a ContractType, which is
    ''' all the IsContract and DoesContractSupport checks below read.
    ''' </summary>
    Private Shared Function Contract(strForm As String) As CaltaDor.ContractType
        Dim doc As New System.Xml.XmlDocument()
        doc.LoadXml("<Contract><ContractForm><FormOfContractType>" & strForm & "</FormOfContractType></ContractForm></Contract>")
        Return New CaltaDor.ContractType(doc.DocumentElement)
    End Function

    <Fact>
    Public Sub IsContract_ReadsTheContractsFormOfContract()
        Dim objMW16 = Contract("MW 16")
        ' The 05 minor works checks also take the 2016 edition; the 16 checks take only it.
        Assert.True(IsContractMW05(objMW16))
        Assert.True(IsContractMW16(objMW16))
        Assert.False(IsContractMWD05(objMW16))
        ' Sections are supported by SBC 16 but not by MW 16. NSCs are supported by JCT 98 but not
        ' by SBC 16.
        Assert.False(DoesContractSupportSections(objMW16))
        Dim objSBC16 = Contract("SBC 16")
        Assert.False(IsContractSBC05(objSBC16))
        Assert.True(IsContractSBC16(objSBC16))
        Assert.True(DoesContractSupportSections(objSBC16))
        Assert.False(DoesContractSupportNSCs(objSBC16))
        Assert.True(DoesContractSupportNSCs(Contract("JCT 98")))
        Assert.True(IsContractOther(Contract("OTHER")))
    End Sub

    ''' <summary>
    ''' Two job-in-progress instructions with the same title have sequence numbers 2 and 5. The
    ''' expected 6 is the highest plus one, not the count plus one, which would be 3.
    ''' </summary>
    <Fact>
    Public Sub GetSequenceNumberForAI_FollowsHighestJobInProgressNumber()
        Dim doc As New System.Xml.XmlDocument()
        doc.LoadXml("<Contract IsJobInProgress=""true""><JobInProgressForms>" &
                    "<ArchitectsInstruction><Form FormTitle=""AI""/><SeqNumber>2</SeqNumber></ArchitectsInstruction>" &
                    "<ArchitectsInstruction><Form FormTitle=""AI""/><SeqNumber>5</SeqNumber></ArchitectsInstruction>" &
                    "</JobInProgressForms></Contract>")
        Dim objFormDesc As New CaltaDor.FormDescriptor()
        objFormDesc.AddFormTitle(New Altova.Types.SchemaString("AI"))
        ' The descriptor's FormTitle "AI" matches the FormTitle attribute of both instructions in
        ' the XML, so both are counted.
        Assert.Equal(6, GetSequenceNumberForAI(New CaltaDor.ContractType(doc.DocumentElement), objFormDesc))
    End Sub

End Class
