Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Cancellation of a certificate of non-completion, JCT 80 and IFC 84 editions: the non-completion
''' certificate's code (ActiveReportNonCompletion) with its own layout, whose captions carry this
''' edition's wording.
''' </summary>
Public Class ActiveReportCancellation
    Inherits ActiveReportNonCompletion

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
    End Sub
End Class
