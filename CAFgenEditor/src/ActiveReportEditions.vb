Option Compare Text
Imports System.Text.RegularExpressions
Imports CAFgenConsts.modPublicValues
Imports DataDynamics.ActiveReports

''' <summary>
''' For the report classes that take their code from a sibling edition and differ in layout and
''' wording only: a control of the loaded layout found by section and name, and the edition a
''' form type names.
''' </summary>
Friend Module ActiveReportEditions

    ''' <summary>The control named strName in the section strSection of the report's layout.</summary>
    Friend Function LayoutControl(ByVal rep As ActiveReport, ByVal strSection As String, ByVal strName As String) As Object
        For Each c As ARControl In rep.Sections(strSection).Controls
            If c.Name = strName Then Return c
        Next
        Throw New ArgumentException("The layout has no " & strName & " in " & strSection)
    End Function

    ''' <summary>
    ''' The edition at the end of a form type's name, as the footers print it: FinalCertMWDSCOT05
    ''' gives "MWD/SCOT 05", NonCompletionIFC gives "IFC"; "" when the name ends in none.
    ''' </summary>
    Friend Function EditionOf(ByVal enuFormType As FormType) As String
        Dim m As Match = Regex.Match([Enum].GetName(GetType(FormType), enuFormType), "(?:JCT|SBC|ICD|IC|IFC|MWD|MW|DB)+(?:SCOT)?\d*$")
        Dim s As String = Regex.Replace(m.Value, "(?<=\w)SCOT", "/SCOT")
        Return Regex.Replace(s, "(?<=\D)(\d+)$", " $1")
    End Function

End Module
