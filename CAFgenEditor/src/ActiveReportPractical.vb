Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Practical completion certificate, JCT 98 and 80, IFC 98 and DB editions, and the section
''' completion certificates before 2016: the practical completion certificate's code
''' (ActiveReportPracticalMW) with its own layout; a section completion prints its own heading.
''' </summary>
Public Class ActiveReportPractical
    Inherits ActiveReportPracticalMW

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As CaltaDor.CertificateOfPracticalCompletionType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        If [Enum].GetName(GetType(FormType), formType).StartsWith("SectionCompletion") Then
            LayoutControl(Me, "PageHeader", "txtFormHeading").Text = "Section Completion Certificate"
        End If
    End Sub
End Class
