''' <summary>
''' Holds the constants and module-wide variables that every form shares: product text, a layout
''' spacing unit, language display names and runtime state.
''' </summary>
Public Module Declarer
    ' ===============================
    ' Definations
    ' ===============================
    Public Const MAIN_VER = "8.0"
    Public Const BUILD_VER = "035"
    Public Const COPYRIGHT = "2010-2016"
    Public Const HOMEPAGE = "http://www.product-site.example/pdf-to-doc/"
    Public Const EFN = "PDF to DOC"

    ''' <summary>
    ''' Spacing in pixels between controls and the form edges in dialog layouts.
    ''' </summary>
    Public Const BS = 9

    ''' <summary>
    ''' Each language is written in its own script, as users would see it in a language list.
    ''' </summary>
    Public Const DE = "Deutsch"
    Public Const EN = "English"
    Public Const ES = "Español"
    Public Const FR = "Français"
    Public Const IT = "Italiano"
    Public Const NL = "Nederlands"
    Public Const PT_BR = "Português (Brasil)"
    Public Const RU = "Русский"
    Public Const SC = "简体中文"
    Public Const TC = "繁體中文"
    Public Const JA = "日本語"
    Public Const KO = "한국어"

    ' ===============================
    ' Variables
    ' ===============================
    Public startPath As String = String.Empty
    ''' <summary>
    ''' The about box treats an empty value as trial mode.
    ''' </summary>
    Public licenseType As String = String.Empty
    Public xd As New Xml.XmlDocument
    Public xeL As System.Xml.XmlElement
    Public p2w As New EasyConverterLib.PDF2Word

End Module
