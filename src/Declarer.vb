Imports System.Threading
Imports Microsoft.VisualBasic
Imports TSSIFL
Imports TSSIFL.Db
Imports System.Xml

Public Module Declarer

    Public Const EFN As String = "PC WorkBreak"
    Public Const MAIN_VER As String = "2.0"
    Public Const BUILD_VER As String = "016"
    Public Const COPYRIGHT As String = "2011-2015"
    Public Const DB_PASSWD As String = "<DB_PASSWORD>"
    Public Const HOMEPAGE As String = "http://www.vendor.example/pc-work-break/"
    Public Const HELP_BASE As String = "http://www.vendor.example/pc-work-break/help/manual/"

    Public ss As New SQLiteService
    ''' <summary>
    ''' When this path ends in "Debug", the On Error Resume Next guards are skipped so errors
    ''' surface.
    ''' </summary>
    Public startPath As String = String.Empty
    Public executing As Boolean = False
    ''' <summary>
    ''' Holds one queue row as prompt|diagram|duration|starttime.
    ''' </summary>
    Public currentBreak As String = String.Empty
    Public nextBreak As String = String.Empty
    Public writingQueue As Boolean = False
    ''' <summary>
    ''' Searcher skips its passes while this is set.
    ''' </summary>
    Public writingTB As Boolean = False
    Public licenseType As String = String.Empty
    ''' <summary>
    ''' The trial ends when this reaches 16 and licenseType is empty.
    ''' </summary>
    Public usedDays As Long
    Public searcherThread As Thread
    Public executerThread As Thread
    Public xd As New XmlDocument
    Public xeL As XmlElement

    Public Const BS As Integer = 9
    Public Const EN As String = "English"
    Public Const ES_MX As String = "Español (México)"
    Public Const IT As String = "Italiano"
    Public Const LT As String = "Lietuvių"
    Public Const HU As String = "Magyar"
    Public Const PL As String = "Polski"
    Public Const PT_BR As String = "Português (Brasil)"
    Public Const VI As String = "Tiếng Việt"
    Public Const SC As String = "简体中文"
    Public Const TC As String = "繁體中文"

End Module
