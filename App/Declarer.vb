' Gathers process-wide constants and mutable state in one module: version and language strings,
' scan and comparison result collections, running totals, theme colours and licence details.
' Module fields are shared by all code and set once at initialisation, and nothing here resets
' them.
Imports System.Xml
Imports TSS
Imports TSS.Files
Imports TSS.Folders

Public Module Declarer

    Public Const MAIN_VER As String = "17.2"
    Public Const BUILD_VER As String = "041"
    Public Const BS As Integer = 9
    ''' <summary>
    ''' Built once when the module initialises, so the range ends at the year the program started.
    ''' </summary>
    Public copyright As String = "2014-" & Now.Year.ToString

    Public Const EFN As String = "Duplicate MP3 Finder Plus"
    Public Const EN As String = "English"
    Public Const ES_CO As String = "Español (Colombia)"
    Public Const FR As String = "Français"
    Public Const DE As String = "Deutsch"
    Public Const IT As String = "Italiano"
    Public Const NL As String = "Nederlands"
    Public Const PL As String = "Polski"
    Public Const PT_BR As String = "Português (Brasil)"
    Public Const SL As String = "Slovenščina"
    Public Const RU As String = "Русский"
    Public Const SC As String = "简体中文"
    Public Const TC As String = "繁體中文"

    ''' <summary>
    ''' Swaps the arguments to the default string comparer to give descending order: Compare("a",
    ''' "b") returns a positive value, so "b" sorts first.
    ''' </summary>
    Public Class DescComparer
        Inherits Comparer(Of String)
        Public Overrides Function Compare(ByVal x As String, ByVal y As String) As Integer
            Return Comparer(Of String).Default.Compare(y, x)
        End Function
    End Class

    Public ScannedResult As New Dictionary(Of Long, List(Of String))
    Public ComparedResult As New Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' Uses the default culture-aware string comparer, so keys iterate in ascending order.
    ''' </summary>
    Public finalResult As New SortedDictionary(Of String, List(Of String))

    Public selectedDrives As New List(Of String)
    Public loadFromMain As Boolean = False

    Public scannedFolders As Integer
    ''' <summary>
    ''' The folder count is an Integer, while the file count and sizes are Long so they can hold
    ''' totals above Integer.MaxValue.
    ''' </summary>
    Public scannedFiles As Long
    Public scannedSize As Long
    Public dupSize As Long

    Public allAudioExts As String = String.Empty
    Public theme As New Dictionary(Of String, Drawing.Color)

    Public verifiedKey As Boolean = False
    Public startPath As String = String.Empty

    Public licCompany As String = String.Empty
    Public licUser As String = String.Empty
    Public licenseType As String = String.Empty
    Public licensedPCs As String = String.Empty
    Public licExpire As String = String.Empty

    Public xd As New XmlDocument
    Public xeL As XmlElement

End Module
