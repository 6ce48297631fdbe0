Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Certificate of non-completion, MW 2016 editions (MW, MWD and their SCOT variants): the non-
''' completion certificate's code (ActiveReportNonCompletion) with its own layout, whose captions
''' carry this edition's wording.
''' </summary>
Public Class ActiveReportNonCompletionMW16
    Inherits ActiveReportNonCompletion

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
    End Sub
End Class
