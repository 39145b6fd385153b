' Declares the fields, Win32 bindings, constructor and disposal of a Windows Forms window that
' works on images. The fields hold state for freehand drawing (pen, brush, previous point), image
' tone and rotation settings, JPEG-style encoder settings, and a set of draggable, resizable
' rectangles with handles. These fields are private and shared by the class's other members.
' Disposal first releases the designer component container, then always hands off to the base
' form.
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Object
Imports System.Drawing.Graphics
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class scansione
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents msgattesa As System.Windows.Forms.Label
    Friend WithEvents FOTOcqc As System.Windows.Forms.PictureBox
    Friend WithEvents FotoCQC2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents firmaprimagomma As System.Windows.Forms.PictureBox
    Friend WithEvents firmagommata As System.Windows.Forms.PictureBox
    Friend WithEvents PanModFirma As System.Windows.Forms.Panel
    Friend WithEvents PanModFoto As System.Windows.Forms.Panel
    Friend WithEvents fotogommata As System.Windows.Forms.PictureBox
    Friend WithEvents fotoPrimaGomma As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents checkPat As System.Windows.Forms.PictureBox
    Friend WithEvents checkAdr As System.Windows.Forms.PictureBox
    Friend WithEvents unChekPat As System.Windows.Forms.PictureBox
    Friend WithEvents unCheckAdr As System.Windows.Forms.PictureBox
    Friend WithEvents ADR As System.Windows.Forms.RadioButton
    Friend WithEvents PAT As System.Windows.Forms.RadioButton
    Friend WithEvents cqcpresa As System.Windows.Forms.Label

#Region "variabili"

    Private posizione As String
    Private drawOn As Boolean
    Private drawColor As Color '// color of draw
    Private drawWidth As Single  '// width of draw line
    ''' <summary>
    ''' Field initializers run in declaration order, so P and B are built from drawColor and
    ''' drawWidth while these still hold their defaults (Color.Empty and 0); Color is a structure,
    ''' so assigning either field later leaves P and B unchanged.
    ''' </summary>
    Private P As New Pen(drawColor, drawWidth)
    Private B As New SolidBrush(drawColor)
    Private prevX As Integer
    Private prevY As Integer
    Private X, Y As Integer
    Private bmpCorrentef As Bitmap
    Private bmpCorrentef2 As Bitmap
    Private bmpCorrente As Bitmap
    Private bmpCorrente2 As Bitmap
    Private arresta As Boolean
    Private htmlDoc As HtmlDocument
    Private htmlEle As HtmlElement
    Private messag As String
    Private Blnbusy As Boolean
    ''' <summary>
    ''' Multiplying an angle in degrees by this gives radians, e.g. 90 * rad ≈ 1.5708.
    ''' </summary>
    Const rad As Single = 0.017453292 ' 1 degree in radians
    ''' <summary>
    ''' The three luminance weights sum to exactly 1.0 (0.3086 + 0.6094 + 0.082), so a gray pixel
    ''' with R = G = B = 200 keeps a weighted sum of 200.
    ''' </summary>
    Const lumR As Single = 0.3086
    Const lumG As Single = 0.6094
    Const lumB As Single = 0.082
    Const MAXGAMMA As Double = 1.8460498941512
    Const MIDGAMMA As Double = 0.68377223398334
    ''' <summary>
    ''' Square root of 10 to eight decimals (3.16227766² ≈ 10.0000).
    ''' </summary>
    Const ROOT10 As Double = 3.16227766
    Private midratio As Double
    Private iRefresh As Boolean
    Private inclinazione As Integer
    Private myImageCodecInfo As ImageCodecInfo
    Private myEncoder As System.Drawing.Imaging.Encoder
    Private myEncoderParameter As EncoderParameter
    Private myEncoderParameters As EncoderParameters
    Private cofw As Double
    Private proporw As Integer
    Private proporh As Integer
    Private imgload As Integer
    Private rectopfi As Integer
    Private recleffi As Integer
    Private recwidfi As Integer
    Private recheifi As Integer
    Private rectopfo As Integer
    Private recleffo As Integer
    Private recwidfo As Integer
    Private recheifo As Integer
    Private tipris As Double
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds four rectangles (0–3) and Adornments holds
    ''' eight (0–7).
    ''' </summary>
    Private DragRect(3) As myRect
    Private Adornments(7) As RectangleF
    Private MouseInRect As Boolean = False
    Private RectDragging As Boolean = False
    Private RectResizing As Boolean = False
    ''' <summary>
    ''' Starts at -1, an index outside Adornments' 0–7 range, so no handle is active until one is
    ''' assigned.
    ''' </summary>
    Private ActiveAdornment As Integer = -1
    Private MousePos As Point
    ''' <summary>
    ''' Starts at 0, the first element of DragRect.
    ''' </summary>
    Private indexRect As Integer = 0
    Private MousePremuto As Boolean = False

#End Region

    ''' <summary>
    ''' Standard Win32 values: WM_SYSCOMMAND is the message id, and SC_MINIMIZE and SC_CLOSE are
    ''' command codes carried in its wParam.
    ''' </summary>
    Private Const SC_MINIMIZE As Integer = &HF020
    Private Const SC_CLOSE As Integer = &HF060
    Private Const WM_SYSCOMMAND As Integer = &H112

    ''' <summary>
    ''' Declare binds each function to the gdi32 export of the same name, resolved on first call;
    ''' Ansi sets how string arguments are marshaled.
    ''' </summary>
    Private Declare Ansi Function SetStretchBltMode Lib "gdi32" (ByVal hdc As Long, ByVal nStretchMode As Long) As Long
    Private Declare Ansi Function GetDIBits Lib "gdi32" (ByVal hdc As Long, ByVal hBitmap As Long, ByVal nStartScan As Long, ByVal nNumScans As Long, ByVal lpBits As Object, ByVal lpBI As BITMAPINFO, ByVal wUsage As Long) As Long
    Private Declare Ansi Function StretchDIBits Lib "gdi32" (ByVal hdc As Long, ByVal X As Long, ByVal Y As Long, ByVal dX As Long, ByVal dy As Long, ByVal SrcX As Long, ByVal SrcY As Long, ByVal SrcWidth As Long, ByVal SrcHeight As Long, ByVal lpBits As Object, ByVal lpBitsInfo As BITMAPINFO, ByVal wUsage As Long, ByVal dwRop As Long) As Long

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them, so no
    ''' control may be touched before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs MyBase.Dispose even if disposing the component container throws.
        Try
            ' Disposing is False on the finalizer path, where other managed objects must not be
            ' touched; components is Nothing when no designer component was added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
