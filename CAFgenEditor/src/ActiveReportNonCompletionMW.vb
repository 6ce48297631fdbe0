Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Certificate of non-completion, MW 98, MW 05 and 2011 editions with their SCOT and D variants:
''' the non-completion certificate's code (ActiveReportNonCompletion) with its own layout, whose
''' captions carry this edition's wording.
''' </summary>
Public Class ActiveReportNonCompletionMW
    Inherits ActiveReportNonCompletion

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
    End Sub
End Class
