' Reads the printer's hard margins, the offsets from the physical page edge to the printable area,
' from the device context of a page being printed.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Public Class PrinterBounds
    Private Const PHYSICALOFFSETX As Integer = 112
    Private Const PHYSICALOFFSETY As Integer = 113

    Private ReadOnly _hardMarginLeft As Integer
    Private ReadOnly _hardMarginTop As Integer

    <DllImport("gdi32.dll")> _
    Private Shared Function GetDeviceCaps(ByVal hdc As IntPtr, ByVal capIndex As Integer) As Integer
    End Function

    Public ReadOnly Property HardMarginLeft() As Integer
        Get
            Return _hardMarginLeft
        End Get
    End Property

    Public ReadOnly Property HardMarginTop() As Integer
        Get
            Return _hardMarginTop
        End Get
    End Property

    ''' <summary>
    ''' Must be built inside a PrintPage handler, because it needs that page's Graphics.
    ''' </summary>
    Public Sub New(ByVal e As PrintPageEventArgs)
        Dim hdc As IntPtr = e.Graphics.GetHdc()
        ' GetDeviceCaps returns these offsets in device units (printer dots), not in the Graphics
        ' page units.
        Me._hardMarginLeft = GetDeviceCaps(hdc, PHYSICALOFFSETX)
        Me._hardMarginTop = GetDeviceCaps(hdc, PHYSICALOFFSETY)
        ' The HDC must be released before the same Graphics is used for drawing again.
        e.Graphics.ReleaseHdc(hdc)
    End Sub
End Class
