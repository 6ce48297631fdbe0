Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Certificate of Making Good, IFC 98 and the IC/ICD editions: the making-good certificate's
''' code (ActiveReportDefectMW: parties, clause words, certificate details, distribution, logo) with
''' its own layout, whose captions carry this family's wording.
''' </summary>
Public Class ActiveReportDefectIFC
    Inherits ActiveReportDefectMW

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As CaltaDor.CertificateOfCompletionOfMakingGoodDefectsType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
    End Sub
End Class
