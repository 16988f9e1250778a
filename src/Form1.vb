' Declares the window's input, output and drawing controls along with the shared state its
' calculation and drawing code work from: loads, lift radius, height limits, slew minimum, cant
' and gradient, and several result labels. It also imports three Win32 functions: two to restore
' and raise a window, and BitBlt to copy pixels between device contexts. The constructor must
' finish before any event handler runs. It builds the controls first, then creates the colours,
' brushes and pens, the two dial rectangles and the per-degree arrays that the rest of the class
' reads without checking for Nothing.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Media

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Releases the designer's component container only on an explicit dispose, because
    ''' finalization passes False. The Nothing test covers forms whose designer created no
    ''' components. The base call runs in both cases so the window handle and child controls are
    ''' still released.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Each WithEvents field lets handlers declared with a Handles clause attach automatically when
    ''' the designer assigns the control, so replacing a control instance moves its handlers with
    ''' it.
    ''' </summary>
    Friend WithEvents chkCantGradInter As System.Windows.Forms.CheckBox

    Friend WithEvents chkRadMethod As System.Windows.Forms.CheckBox

    Friend WithEvents txtPickLoad As System.Windows.Forms.TextBox

    Friend WithEvents Label18 As System.Windows.Forms.Label

    Friend WithEvents txtAttachLoad As System.Windows.Forms.TextBox

    Friend WithEvents Label3 As System.Windows.Forms.Label

    Friend WithEvents lblTotalLoad As System.Windows.Forms.Label

    Friend WithEvents chkStabiliser As System.Windows.Forms.CheckBox
    Friend WithEvents chkAxleLock As System.Windows.Forms.CheckBox

    Friend WithEvents txtHeightMax As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Friend WithEvents pnlCantBack As System.Windows.Forms.Panel
    Friend WithEvents pnlCant As System.Windows.Forms.Panel
    Friend WithEvents btnCantUD As System.Windows.Forms.RadioButton

    Friend WithEvents pnlGradBack As System.Windows.Forms.Panel
    Friend WithEvents pnlGrad As System.Windows.Forms.Panel
    Friend WithEvents btnGradUD As System.Windows.Forms.RadioButton

    Friend WithEvents picUpDnCant As System.Windows.Forms.PictureBox

    Friend WithEvents Label5 As System.Windows.Forms.Label

    Friend WithEvents btnClipText As System.Windows.Forms.Button

    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label

    Friend WithEvents txtSlewMin As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblBackRestrict As System.Windows.Forms.Label
    Friend WithEvents lblMaxHeight As System.Windows.Forms.Label

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pnlEdge As System.Windows.Forms.Panel

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label

    Friend WithEvents picOrient As System.Windows.Forms.PictureBox
    Friend WithEvents pnlGradType As System.Windows.Forms.Panel
    Friend WithEvents btnClipImage As System.Windows.Forms.Button

    Friend WithEvents txtStub As System.Windows.Forms.TextBox
    Friend WithEvents txtDipp As System.Windows.Forms.TextBox
    Friend WithEvents lblStub As System.Windows.Forms.Label
    Friend WithEvents lblDipp As System.Windows.Forms.Label
    Friend WithEvents txtFore As System.Windows.Forms.TextBox
    Friend WithEvents lblFore As System.Windows.Forms.Label
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents lblInfoA As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lblArc1 As System.Windows.Forms.Label
    Friend WithEvents lblArc2 As System.Windows.Forms.Label
    Friend WithEvents lblHigh As System.Windows.Forms.Label
    Friend WithEvents lblRat As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMaxLiftRadius As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtHeightMin As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtGrad As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Dim Info As String ' info for load info to appear after the app has loaded

    Dim SpotOk As Boolean

    Public bmRail As Bitmap

    Dim bmOrient As Bitmap

    ''' <summary>
    ''' ShowWindow is paired with SW_RESTORE, Win32's restore command, to bring a minimized window
    ''' back to its normal size.
    ''' </summary>
    Private Declare Auto Function ShowWindow Lib "user32.dll" _
(ByVal hwnd As IntPtr, ByVal nCmdShow As Int32) As Boolean

    ''' <summary>
    ''' SetForegroundWindow returns False when Windows refuses the focus change, so callers cannot
    ''' assume the window came to the front.
    ''' </summary>
    Private Declare Auto Function SetForegroundWindow Lib "user32.dll" (ByVal handle As IntPtr) As Boolean

    ''' <summary>
    ''' BitBlt copies a rectangle of pixels from the source device context to the destination, and
    ''' dwRop selects the raster operation. SetLastError lets a False result be followed by
    ''' Marshal.GetLastWin32Error.
    ''' </summary>
    <DllImport("gdi32.DLL", EntryPoint:="BitBlt", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
    Private Shared Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Culture tag for British English, usable with CultureInfo when formatting or parsing numbers
    ''' and text.
    ''' </summary>
    Private Const ENGLISH_BRITISH As String = "en-GB"

    ''' <summary>
    ''' The five arc colours are left empty until New assigns them, and each brush below is built
    ''' from one of them.
    ''' </summary>
    Dim ArcCream As Color

    Dim ArcPink As Color

    Dim ArcGreen As Color

    Dim ArcSalmon As Color

    Dim ArcOrange As Color

    ''' <summary>
    ''' The brushes are created once in New and reused on every paint, so they are not recreated on
    ''' each redraw.
    ''' </summary>
    Dim ArcFillPink As SolidBrush
    Dim ArcFillCream As SolidBrush
    Dim ArcFillSalmon As SolidBrush
    Dim ArcFillGreen As SolidBrush
    Dim ArcFillOrange As SolidBrush

    Dim dotted As System.Drawing.Pen
    Dim walldot As System.Drawing.Pen

    Dim FtLt As Integer
    Dim FtRt As Integer
    Dim BkLt As Integer
    Dim BkRt As Integer
    Dim dwSlewMin As Integer
    Dim dwSlewMax As Integer

    Dim picBox As Rectangle

    Dim picBoxStab As Rectangle

    ''' <summary>
    ''' RatMin is not allocated in New, so it stays Nothing until other code assigns it. The other
    ''' four arrays are sized in New.
    ''' </summary>
    Dim RatMin As Double()
    Dim Gn As Boolean()
    Dim GntoRd As Integer()
    Dim RdtoGn As Integer()
    Dim GnWid As Integer()

    Dim Changed As Integer
    Dim Starting As Integer

    Dim StubStart As String
    Dim HgtRestrict As Integer
    Dim WallRestrict As Integer

    Dim StubM As Double
    Dim StubOff As Double
    Dim StubA As Double

    Dim jibLength As Double
    Dim dipperLength As Double

    ' DoCalc's working values: the height it steps through (DoArm's dblHeight is the arm's own),
    ' the arc ends shown, the lowest capacity and the pose that gave it.
    Dim strFtLt, strFtRt, strBkLt, strBkRt As String
    Dim dblHeight, Rmin, hgtmax, mHmin, overallHeight As Double
    Dim SavedSlew, SavedCant, SavedGrad, SavedPreBoomA, SavedForeBoomA, SavedEitherDipperA, SavedAltDipperA As Double
    Dim Result, flagNotification As Boolean
    Dim pressureltd, hgtBackrestrict, arcfound, arcWidth, gnStart, gntmp As Integer

    Dim helpProcess As System.Diagnostics.Process

    Const NOT_IN_FILE As Integer = 999999
    Const HELP_FILE_BASE_NAME As String = "NORVINIX Capacity Planner guide"
    Const HELP_FILE_TYPE As String = "pdf"

    Const TANDEM_LIFT_TARGET As Double = 0.75


    ''' <summary>
    ''' Win32 show command value for restoring a minimized or maximized window to its previous size
    ''' and position.
    ''' </summary>
    Private Const SW_RESTORE As Int32 = 9

    ''' <summary>
    ''' Shows a blink icon beside a control to flag invalid input. New creates it with the form as
    ''' its container.
    ''' </summary>
    Private errorProvider1 As ErrorProvider

    ''' <summary>
    ''' InitializeComponent has to run first, because the designer controls it creates must exist
    ''' before any handler that reads these fields can fire.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ArcCream = Color.FromArgb(255, 250, 205)
        ArcPink = Color.Pink
        ArcGreen = Color.LimeGreen
        ArcSalmon = Color.Salmon
        ArcOrange = Color.Orange
        ArcFillPink = New SolidBrush(ArcPink)
        ArcFillCream = New SolidBrush(ArcCream)
        ArcFillSalmon = New SolidBrush(ArcSalmon)
        ArcFillGreen = New SolidBrush(ArcGreen)
        ArcFillOrange = New SolidBrush(ArcOrange)
        dotted = New Pen(Color.Black)
        walldot = New Pen(Color.Blue)
        ' The dial that picResult_Paint draws, and the stub-limited arc inside it.
        picBox = New Rectangle(12, 32, 310, 310)
        picBoxStab = New Rectangle(67, 87, 200, 200)
        ' DoCalc keeps copies of each slew at +360 and +720 for the arc scan.
        Gn = New Boolean(1079) {}
        GntoRd = New Integer(359) {}
        RdtoGn = New Integer(359) {}
        GnWid = New Integer(359) {}
        ' Passing Me ties the error provider to this form, so icons set on its child controls
        ' appear inside this window.
        errorProvider1 = New ErrorProvider(Me)
    End Sub

End Class
