Imports System.Reflection

''' <summary>
''' The Professional Seal block written into each signed file, with the list of professional
''' rules to choose from.
''' </summary>
Public Class classProfessionalSealInfo
    Private ReadOnly AppName As String = My.Application.Info.AssemblyName
    Private Const Section As String = "ProfessionalSeal"

    Public Property Signatory As String = ""
    Public Property QualifyingStatement As String = My.Settings.QualifyingStatement
    Public Property LegalReference As String = ""
    Public Property LegalReferenceKey As String = ""
    Public Property Exclude As Boolean = False
    ''' <summary>
    ''' The rules as key and rule text.
    ''' </summary>
    Public Property RuleList As New List(Of DictionaryEntry)
    ''' <summary>
    ''' True when the saved seal settings were written by another version of the program.
    ''' </summary>
    Public Property Updated As Boolean = False

    ''' <summary>
    ''' The time of signing.
    ''' </summary>
    Public ReadOnly Property DateTime As Date
        Get
            Return Now
        End Get
    End Property

    ''' <summary>
    ''' Key and rule text of My.Settings.DefaultRule01 to DefaultRule10, each "key^rule text". "^"
    ''' alone gives an empty row.
    ''' </summary>
    Public ReadOnly Property DefaultRuleList As String(,)
        Get
            Dim rules() As String = {My.Settings.DefaultRule01, My.Settings.DefaultRule02, My.Settings.DefaultRule03, My.Settings.DefaultRule04, My.Settings.DefaultRule05,
                                     My.Settings.DefaultRule06, My.Settings.DefaultRule07, My.Settings.DefaultRule08, My.Settings.DefaultRule09, My.Settings.DefaultRule10}
            Dim list(rules.Length - 1, 1) As String
            For i As Integer = 0 To rules.Length - 1
                Dim parts() As String = Split(rules(i), "^", 2)
                list(i, 0) = parts(0)
                list(i, 1) = If(parts.Length > 1, parts(1), "")
            Next
            Return list
        End Get
    End Property

    ''' <summary>
    ''' Loads the saved seal settings. Where no rule list was saved, the default rules serve.
    ''' </summary>
    Public Sub GetSettings()
        Try
            Signatory = GetSetting(AppName, Section, "Signatory", Signatory)
            QualifyingStatement = GetSetting(AppName, Section, "QualifyingStatement", QualifyingStatement)
            LegalReference = GetSetting(AppName, Section, "LegalReference", LegalReference)
            LegalReferenceKey = GetSetting(AppName, Section, "LegalReferenceKey", LegalReferenceKey)
            Exclude = CBool(GetSetting(AppName, Section, "Exclude", Exclude.ToString))

            RuleList.Clear()
            Dim count As String = GetSetting(AppName, Section, "RuleCount", "")
            If count = "" Then
                Dim defaults As String(,) = DefaultRuleList
                For i As Integer = 0 To defaults.GetUpperBound(0)
                    If Trim(defaults(i, 0)) <> "" AndAlso RuleList.Count < My.Settings.MaxRules Then
                        RuleList.Add(New DictionaryEntry(defaults(i, 0), defaults(i, 1)))
                    End If
                Next
            Else
                For i As Integer = 1 To Math.Min(CInt(count), My.Settings.MaxRules)
                    RuleList.Add(New DictionaryEntry(GetSetting(AppName, Section, "RuleKey" & i, ""), GetSetting(AppName, Section, "RuleText" & i, "")))
                Next
            End If

            Dim version As String = GetSetting(AppName, Section, "Version", "")
            Updated = version <> "" AndAlso version <> My.Application.Info.Version.ToString
        Catch ex As Exception
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the seal settings and the rule list, and records the running version.
    ''' </summary>
    Public Sub SaveSettings()
        Try
            SaveSetting(AppName, Section, "Signatory", Signatory)
            SaveSetting(AppName, Section, "QualifyingStatement", QualifyingStatement)
            SaveSetting(AppName, Section, "LegalReference", LegalReference)
            SaveSetting(AppName, Section, "LegalReferenceKey", LegalReferenceKey)
            SaveSetting(AppName, Section, "Exclude", Exclude.ToString)
            Dim count As Integer = Math.Min(RuleList.Count, My.Settings.MaxRules)
            SaveSetting(AppName, Section, "RuleCount", count.ToString)
            For i As Integer = 1 To count
                SaveSetting(AppName, Section, "RuleKey" & i, RuleList(i - 1).Key)
                SaveSetting(AppName, Section, "RuleText" & i, RuleList(i - 1).Value)
            Next
            SaveSetting(AppName, Section, "Version", My.Application.Info.Version.ToString)
        Catch ex As Exception
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message)
        End Try
    End Sub
End Class
