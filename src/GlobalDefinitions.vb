' Holds application-wide constants plus two shared objects, a settings instance and drawing
' defaults, created when the module is first used.
Option Strict Off
Option Explicit On

Public Module GlobalDefinitions
#Region " Constants for the version ver 3.0 "
    Public Const ZOOM_LARGE_CHANGE As Int32 = 25
    Public Const MAX_PRINTABLE_CARDS As Integer = 1000
    ''' <summary>
    ''' Screen and print resolutions in dots per inch; their ratio is 300 / 96 = 3.125.
    ''' </summary>
    Public Const SCREEN_DPI As Single = 96.0F
    Public Const PRINT_DPI As Single = 300.0F
    Public Const RECENT_FILES_COUNT As Int32 = 8
    Public Const MAX_PREVIEW_CARDS As Int32 = 50
    Public Const EVALUATION_VERSIONOBSOLETE As Boolean = False
    Public Const TRIAL_PERIOD As Int32 = 15
#End Region

    Public TheXmlSettings As New BusinessCardVersion3.XMLSettings(True)
    Public TheDrawingDefaults As New BusinessCardVersion3.DrawingDefaults
End Module
