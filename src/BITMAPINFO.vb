Imports System.Runtime.InteropServices

''' <summary>
''' La struttura BITMAPINFO di gdi32 (intestazione e una voce di tavolozza), usata nelle
''' dichiarazioni di GetDIBits e StretchDIBits in scansione.
''' </summary>
<StructLayout(LayoutKind.Sequential)> _
Public Structure BITMAPINFO
    Public biSize As Integer
    Public biWidth As Integer
    Public biHeight As Integer
    Public biPlanes As Short
    Public biBitCount As Short
    Public biCompression As Integer
    Public biSizeImage As Integer
    Public biXPelsPerMeter As Integer
    Public biYPelsPerMeter As Integer
    Public biClrUsed As Integer
    Public biClrImportant As Integer
    Public bmiColors As Integer
End Structure
