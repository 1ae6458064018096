' Declares the designer-side half of a Windows Forms window: the controls it wires up with
' WithEvents, a Win32 import for the foreground window, and a large block of Shared fields that
' hold state outside any one form instance. The constructor must run InitializeComponent before
' any control field holds an object. Dispose releases the component container before handing off
' to the base form. Because the Shared fields belong to the class rather than to a form, other
' code can read and write them through BigDisp without a form reference, and they keep their
' values across form instances.
Option Explicit On 

Imports System.Xml

Imports System.Drawing.Color
Imports System.Drawing.SystemColors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class BigDisp
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls through Handles clauses; each field
    ''' stays Nothing until InitializeComponent creates the control, and assigning a different
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents IPadresse As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Four Timer fields are declared (Timer1, GSPDauer, TTStimer, TTSplayer); a Windows Forms
    ''' Timer raises Tick on the UI thread, so its handlers can touch these controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Popup As System.Windows.Forms.CheckBox
    Friend WithEvents Display0 As System.Windows.Forms.RadioButton
    Friend WithEvents Display1 As System.Windows.Forms.RadioButton
    Friend WithEvents ExitAndStart As System.Windows.Forms.Button
    Friend WithEvents Label As System.Windows.Forms.CheckBox
    Friend WithEvents ResetDSP As System.Windows.Forms.Button
    Friend WithEvents GSPDauer As System.Windows.Forms.Timer
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents DB2Forecolor As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DB2Backcolor As System.Windows.Forms.Button
    Friend WithEvents Ctest As System.Windows.Forms.Label
    Friend WithEvents DB2Cursor As System.Windows.Forms.Button
    Friend WithEvents DB2Sample As System.Windows.Forms.Label
    Friend WithEvents DB2Reset As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Keymap As System.Windows.Forms.CheckBox
    Friend WithEvents PhoneUser As System.Windows.Forms.TextBox
    Friend WithEvents PhonePw As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ShowTrace As System.Windows.Forms.CheckBox
    Friend WithEvents Sprache As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImmerImVG As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TTSSprache As System.Windows.Forms.ComboBox
    Friend WithEvents AllwaysLeftUp As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Escape As System.Windows.Forms.Button
    Friend WithEvents ExFuncKey As System.Windows.Forms.CheckBox
    Friend WithEvents HSD As System.Windows.Forms.CheckBox
    Friend WithEvents TTStimer As System.Windows.Forms.Timer
    Friend WithEvents TTSein As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents keys30 As System.Windows.Forms.RadioButton
    Friend WithEvents keys90 As System.Windows.Forms.RadioButton
    Friend WithEvents keys60 As System.Windows.Forms.RadioButton
    Friend WithEvents Fkeys As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TTSbut As System.Windows.Forms.Button
    Friend WithEvents TTSplayer As System.Windows.Forms.Timer
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents PathTTS As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ownWQ As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' A Declare inside a class is implicitly Shared, so callers use BigDisp.GetForegroundWindow();
    ''' it returns the handle of the window that currently has the foreground, or IntPtr.Zero when
    ''' none does.
    ''' </summary>
    Public Declare Function GetForegroundWindow Lib "user32.dll" () As IntPtr

    ''' <summary>
    ''' Shared String fields start as Nothing rather than an empty string, so code that reads them
    ''' before any assignment must allow for Nothing; only one copy exists for the whole process.
    ''' </summary>
    Public Shared sQ1 As String
    Public Shared sQ2 As String
    Public Shared Nib1 As String
    Public Shared sQuelltext2 As String
    Public Shared IPadr As String
    Public Shared MeineAdresse As String
    Public Shared DeltaXML As String   'Ist es eine Delta- oder eine Basis-Bildschirm-XML Datei?
    Public Shared deltaKeys As String
    Public Shared FTlabel As String
    Public Shared FTlamp As String
    Public Shared FTrow As String
    ''' <summary>
    ''' Shared numeric fields start at 0 and are not reset when a new form is created.
    ''' </summary>
    Public Shared Gz As Integer
    Public Shared popdelay As Integer  'Hilfsvariable für Popup-Verzögerung

    Public Shared fenster As Integer
    Public Shared SlowDown As Integer
    Public Shared RegWoerter As Integer
    Public Shared lcnt As Integer
    'Rekursion
    Public Shared TTSzcnt As Integer       'Anzahl der TTS-Zeilen
    Public Shared TTSDialoutCNT As Integer       'Anzahl der TTSDialouts
    Public Shared RegPointer As Integer
    Public Shared RegPointerMem As Integer
    ''' <summary>
    ''' Shared Boolean flags start as False, so every guard or status flag below begins cleared
    ''' until some code sets it.
    ''' </summary>
    Public Shared TimerRekur As Boolean
    Public Shared DocRekur As Boolean
    Public Shared FFenst As Boolean
    Public Shared LinkOK As Boolean
    Public Shared TraceFlag As Boolean
    ''' <summary>
    ''' LoopCnt is a Long, so it can count far past the Integer range of the counters above.
    ''' </summary>
    Public Shared LoopCnt As Long
    Public Shared TTSdirectory As String
    Public Shared EigeneNummer As String
    Public Shared Satz As String              'Klartext zu TTS
    Public Shared TTSline As String
    Public Shared TTSDialOut As String
    Public Shared TTSBuchst As String
    Public Shared TTSLastexpr As String
    Public Shared oWQ As String
    Public Shared LNib As String
    Public Shared LastItem As String
    Public Shared Desp As String
    Public Shared regok As Boolean
    Public Shared PhIdle As Boolean             'zur Statusabfrage des Telefons
    Public Shared Didle As Boolean
    Public Shared Ringing As Boolean
    Public Shared HeadSet As Boolean
    Public Shared MyLine As Boolean
    Public Shared Myhold As Boolean
    Public Shared debugFlag As Boolean
    'TTS Vorlesefunktionen
    Public Shared TTSloaded As Boolean
    Public Shared TTSspeaking As Boolean
    Public Shared TTSrekursiv As Boolean
    Public Shared TTSstop As Boolean
    Public Shared TTSDir As Boolean
    Public Shared TTSIndirect As Boolean
    Public Shared TTSAnruf As Boolean
    Public Shared TTSCalls As Boolean

    ''' <summary>
    ''' Unlike the Shared state, these colour fields belong to one form instance and start as
    ''' Color.Empty until assigned.
    ''' </summary>
    Private BD2FC As System.Drawing.Color
    Private BD2BC As System.Drawing.Color
    Private BD2C As System.Drawing.Color
    Private FTcolor As System.Drawing.Color
    ''' <summary>
    ''' These colour strings are instance fields too and start as Nothing.
    ''' </summary>
    Private FarbeFC As String
    Private FarbeBC As String
    Private FarbeC As String

    ''' <summary>
    ''' Controls exist only after InitializeComponent returns, so nothing in the constructor may use
    ''' a control field before this call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the base
        ' form still cleans up.
        Try
            ' The container is disposed only on an explicit Dispose call, not during finalization,
            ' and the null check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
