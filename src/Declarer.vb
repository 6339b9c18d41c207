Imports System.Xml

Imports TSSFL.Tools

Public Module Declarer

    Public LanguageDocument As XmlDocument = New XmlDocument
    Public LanguageElement As XmlElement

#Region "Theme =================="

    ''' <summary>
    ''' Keys "banner" and "main" are filled by SetTheme, which clears the table first.
    ''' </summary>
    Public theme As New Dictionary(Of String, System.Drawing.Color)
    ''' <summary>
    ''' The action handlers turn on On Error Resume Next unless this path ends in "Debug".
    ''' </summary>
    Public startPath As String = String.Empty
#End Region

#Region "Const ="
    '---------------------- Main
    Public Const MAIN_VER = "1.0"
    Public Const BUILD_VER As String = "001"
    ''' <summary>
    ''' Appends a dash and the current year whenever the current year differs from the year in the
    ''' literal.
    ''' </summary>
    Public copyright As String = "2021" & IIf(Now.Year = 2021, "", "-" & Now.Year).ToString
    Public Const BS As Integer = 9
    Public Const ProductName As String = "GarveVex® System Optimizer"
#End Region

#Region "Lang ="
    Public Const LanguageEnglish As String = "English"
    Public Const LanguageGerman As String = "Deutsch"
    Public Const LanguageFrench As String = "Français"
    Public Const LanguageItalian As String = "Italiano"
    Public Const LanguagePolish As String = "Polski"
    Public Const LanguagePortugueseBrazil As String = "Português (Brasil)"
    Public Const LanguageSlovenian As String = "Slovenščina"
    Public Const LanguageFinnish As String = "Suomi"
    Public Const LanguageTurkish As String = "Türkçe"
    Public Const LanguageRussian As String = "Русский"
    Public Const LanguageArabic As String = "العربية"
    Public Const LanguageChineseSimplified As String = "简体中文"
    Public Const LanguageChineseTraditional As String = "繁體中文"
    Public Const LanguageKorean As String = "한국어"
#End Region

End Module
