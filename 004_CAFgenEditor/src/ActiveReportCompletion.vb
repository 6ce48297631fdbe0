Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Revision of the completion date, JCT 98 and 80, SBC and DB editions (the whole works or a
''' section): the IFC extension of time's code (ActiveReportExtensionIFC: section, previous and new
''' completion date, reasons, distribution, logo) with its own layout and the edition in the footer.
''' </summary>
Public Class ActiveReportCompletion
    Inherits ActiveReportExtensionIFC

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        If EditionOf(formType) <> "" Then LayoutControl(Me, "PageFooter", "txtFooterNote").Text = "for " & EditionOf(formType)
    End Sub
End Class
