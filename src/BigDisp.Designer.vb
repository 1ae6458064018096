Imports System
Imports vb = Microsoft.VisualBasic
Imports Microsoft
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Threading
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.Web


Partial Public Class BigDisp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BigDisp))
        Me.IPadresse = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Popup = New System.Windows.Forms.CheckBox
        Me.Display0 = New System.Windows.Forms.RadioButton
        Me.Display1 = New System.Windows.Forms.RadioButton
        Me.ExitAndStart = New System.Windows.Forms.Button
        Me.Label = New System.Windows.Forms.CheckBox
        Me.ResetDSP = New System.Windows.Forms.Button
        Me.GSPDauer = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.DB2Forecolor = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DB2Sample = New System.Windows.Forms.Label
        Me.DB2Reset = New System.Windows.Forms.Button
        Me.Ctest = New System.Windows.Forms.Label
        Me.DB2Cursor = New System.Windows.Forms.Button
        Me.DB2Backcolor = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Keymap = New System.Windows.Forms.CheckBox
        Me.PhoneUser = New System.Windows.Forms.TextBox
        Me.PhonePw = New System.Windows.Forms.TextBox
        Me.ShowTrace = New System.Windows.Forms.CheckBox
        Me.Sprache = New System.Windows.Forms.ComboBox
        Me.ImmerImVG = New System.Windows.Forms.CheckBox
        Me.TTSSprache = New System.Windows.Forms.ComboBox
        Me.AllwaysLeftUp = New System.Windows.Forms.CheckBox
        Me.Escape = New System.Windows.Forms.Button
        Me.ExFuncKey = New System.Windows.Forms.CheckBox
        Me.HSD = New System.Windows.Forms.CheckBox
        Me.TTSein = New System.Windows.Forms.CheckBox
        Me.Fkeys = New System.Windows.Forms.CheckBox
        Me.PathTTS = New System.Windows.Forms.TextBox
        Me.TTSbut = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TTStimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.keys90 = New System.Windows.Forms.RadioButton
        Me.keys60 = New System.Windows.Forms.RadioButton
        Me.keys30 = New System.Windows.Forms.RadioButton
        Me.Button3 = New System.Windows.Forms.Button
        Me.TTSplayer = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.ownWQ = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'IPadresse
        '
        Me.IPadresse.Location = New System.Drawing.Point(129, 7)
        Me.IPadresse.Name = "IPadresse"
        Me.IPadresse.Size = New System.Drawing.Size(138, 20)
        Me.IPadresse.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.IPadresse, "Example: 172.16.0.168")
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Phone IP-Adress"
        '
        'Popup
        '
        Me.Popup.AutoSize = True
        Me.Popup.Location = New System.Drawing.Point(129, 167)
        Me.Popup.Name = "Popup"
        Me.Popup.Size = New System.Drawing.Size(140, 17)
        Me.Popup.TabIndex = 6
        Me.Popup.Text = "Automatic pop up/down"
        Me.ToolTip1.SetToolTip(Me.Popup, "Enables the small Display to pop-up if a call came in and minimize automatically" & _
                " when idle")
        Me.Popup.UseVisualStyleBackColor = True
        '
        'Display0
        '
        Me.Display0.AutoSize = True
        Me.Display0.Checked = True
        Me.Display0.Location = New System.Drawing.Point(300, 10)
        Me.Display0.Name = "Display0"
        Me.Display0.Size = New System.Drawing.Size(87, 17)
        Me.Display0.TabIndex = 9
        Me.Display0.TabStop = True
        Me.Display0.Text = "Small Display"
        Me.ToolTip1.SetToolTip(Me.Display0, "Shows the small Display")
        Me.Display0.UseVisualStyleBackColor = True
        '
        'Display1
        '
        Me.Display1.AutoSize = True
        Me.Display1.Location = New System.Drawing.Point(300, 120)
        Me.Display1.Name = "Display1"
        Me.Display1.Size = New System.Drawing.Size(89, 17)
        Me.Display1.TabIndex = 10
        Me.Display1.Text = "Large Display"
        Me.ToolTip1.SetToolTip(Me.Display1, "Shows the large Display (screen resolution min 1440 x 900)")
        Me.Display1.UseVisualStyleBackColor = True
        '
        'ExitAndStart
        '
        Me.ExitAndStart.Location = New System.Drawing.Point(21, 388)
        Me.ExitAndStart.Name = "ExitAndStart"
        Me.ExitAndStart.Size = New System.Drawing.Size(94, 24)
        Me.ExitAndStart.TabIndex = 11
        Me.ExitAndStart.Text = "Exit and SAVE"
        Me.ToolTip1.SetToolTip(Me.ExitAndStart, "Saves your setup und starts operating")
        Me.ExitAndStart.UseVisualStyleBackColor = True
        '
        'Label
        '
        Me.Label.AutoSize = True
        Me.Label.Location = New System.Drawing.Point(129, 121)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(86, 17)
        Me.Label.TabIndex = 4
        Me.Label.Text = "Display Keys"
        Me.ToolTip1.SetToolTip(Me.Label, "Shows or hide the keys near the display ")
        Me.Label.UseVisualStyleBackColor = True
        '
        'ResetDSP
        '
        Me.ResetDSP.Location = New System.Drawing.Point(293, 388)
        Me.ResetDSP.Name = "ResetDSP"
        Me.ResetDSP.Size = New System.Drawing.Size(94, 24)
        Me.ResetDSP.TabIndex = 12
        Me.ResetDSP.Text = "Reset Dsp.Pos"
        Me.ToolTip1.SetToolTip(Me.ResetDSP, "Restore the position of the display in the upper left corner of the primary PC-sc" & _
                "reen")
        Me.ResetDSP.UseVisualStyleBackColor = True
        '
        'GSPDauer
        '
        Me.GSPDauer.Enabled = True
        Me.GSPDauer.Interval = 1000
        '
        'DB2Forecolor
        '
        Me.DB2Forecolor.Location = New System.Drawing.Point(3, 58)
        Me.DB2Forecolor.Name = "DB2Forecolor"
        Me.DB2Forecolor.Size = New System.Drawing.Size(85, 24)
        Me.DB2Forecolor.TabIndex = 14
        Me.DB2Forecolor.Text = "ForeColor"
        Me.ToolTip1.SetToolTip(Me.DB2Forecolor, "Set the color of the text in the large Display, previewed in the label near the b" & _
                "utton")
        Me.DB2Forecolor.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.DB2Sample)
        Me.Panel1.Controls.Add(Me.DB2Reset)
        Me.Panel1.Controls.Add(Me.Ctest)
        Me.Panel1.Controls.Add(Me.DB2Cursor)
        Me.Panel1.Controls.Add(Me.DB2Backcolor)
        Me.Panel1.Controls.Add(Me.DB2Forecolor)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(299, 144)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(244, 125)
        Me.Panel1.TabIndex = 18
        '
        'DB2Sample
        '
        Me.DB2Sample.BackColor = System.Drawing.Color.White
        Me.DB2Sample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DB2Sample.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold)
        Me.DB2Sample.Location = New System.Drawing.Point(94, 66)
        Me.DB2Sample.Name = "DB2Sample"
        Me.DB2Sample.Size = New System.Drawing.Size(52, 24)
        Me.DB2Sample.TabIndex = 21
        Me.DB2Sample.Text = "ABC"
        '
        'DB2Reset
        '
        Me.DB2Reset.Location = New System.Drawing.Point(152, 59)
        Me.DB2Reset.Name = "DB2Reset"
        Me.DB2Reset.Size = New System.Drawing.Size(85, 24)
        Me.DB2Reset.TabIndex = 16
        Me.DB2Reset.Text = "ResetColor"
        Me.ToolTip1.SetToolTip(Me.DB2Reset, "Set the cursor, text and background color to the default values (black and white)" & _
                "")
        Me.DB2Reset.UseVisualStyleBackColor = True
        '
        'Ctest
        '
        Me.Ctest.BackColor = System.Drawing.Color.Black
        Me.Ctest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctest.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Ctest.Location = New System.Drawing.Point(94, 30)
        Me.Ctest.Name = "Ctest"
        Me.Ctest.Size = New System.Drawing.Size(52, 24)
        Me.Ctest.TabIndex = 19
        '
        'DB2Cursor
        '
        Me.DB2Cursor.Location = New System.Drawing.Point(3, 30)
        Me.DB2Cursor.Name = "DB2Cursor"
        Me.DB2Cursor.Size = New System.Drawing.Size(85, 24)
        Me.DB2Cursor.TabIndex = 13
        Me.DB2Cursor.Text = "CursorColor"
        Me.ToolTip1.SetToolTip(Me.DB2Cursor, "Set the color of the cursor in the large Display, previewed in the label near the" & _
                " button")
        Me.DB2Cursor.UseVisualStyleBackColor = True
        '
        'DB2Backcolor
        '
        Me.DB2Backcolor.Location = New System.Drawing.Point(3, 87)
        Me.DB2Backcolor.Name = "DB2Backcolor"
        Me.DB2Backcolor.Size = New System.Drawing.Size(85, 24)
        Me.DB2Backcolor.TabIndex = 15
        Me.DB2Backcolor.Text = "BackColor"
        Me.ToolTip1.SetToolTip(Me.DB2Backcolor, "Set the background color in the large Display, previewed in the label near the bu" & _
                "tton")
        Me.DB2Backcolor.UseVisualStyleBackColor = True
        '
        'Keymap
        '
        Me.Keymap.AutoSize = True
        Me.Keymap.Location = New System.Drawing.Point(129, 144)
        Me.Keymap.Name = "Keymap"
        Me.Keymap.Size = New System.Drawing.Size(138, 17)
        Me.Keymap.TabIndex = 5
        Me.Keymap.Text = "keyboard map to phone"
        Me.ToolTip1.SetToolTip(Me.Keymap, "Activate the PC keyboard to control the Phone.")
        Me.Keymap.UseVisualStyleBackColor = True
        '
        'PhoneUser
        '
        Me.PhoneUser.Location = New System.Drawing.Point(129, 36)
        Me.PhoneUser.Name = "PhoneUser"
        Me.PhoneUser.Size = New System.Drawing.Size(138, 20)
        Me.PhoneUser.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.PhoneUser, "Phone user account (Example: admin)")
        '
        'PhonePw
        '
        Me.PhonePw.Location = New System.Drawing.Point(129, 62)
        Me.PhonePw.Name = "PhonePw"
        Me.PhonePw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PhonePw.Size = New System.Drawing.Size(138, 20)
        Me.PhonePw.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.PhonePw, "Phone password (Example: ip240)")
        '
        'ShowTrace
        '
        Me.ShowTrace.AutoSize = True
        Me.ShowTrace.Location = New System.Drawing.Point(129, 190)
        Me.ShowTrace.Name = "ShowTrace"
        Me.ShowTrace.Size = New System.Drawing.Size(116, 17)
        Me.ShowTrace.TabIndex = 7
        Me.ShowTrace.Text = "Show trace button "
        Me.ToolTip1.SetToolTip(Me.ShowTrace, "Enable start trace (shows command button on the display)")
        Me.ShowTrace.UseVisualStyleBackColor = True
        '
        'Sprache
        '
        Me.Sprache.FormattingEnabled = True
        Me.Sprache.ItemHeight = 13
        Me.Sprache.Location = New System.Drawing.Point(129, 88)
        Me.Sprache.Name = "Sprache"
        Me.Sprache.Size = New System.Drawing.Size(140, 21)
        Me.Sprache.TabIndex = 8
        Me.Sprache.Text = "Default"
        Me.ToolTip1.SetToolTip(Me.Sprache, "Select the language")
        '
        'ImmerImVG
        '
        Me.ImmerImVG.AutoSize = True
        Me.ImmerImVG.Location = New System.Drawing.Point(129, 213)
        Me.ImmerImVG.Name = "ImmerImVG"
        Me.ImmerImVG.Size = New System.Drawing.Size(113, 17)
        Me.ImmerImVG.TabIndex = 27
        Me.ImmerImVG.Text = "Hold in foreground"
        Me.ToolTip1.SetToolTip(Me.ImmerImVG, "If checked the display will be always in foreground")
        Me.ImmerImVG.UseVisualStyleBackColor = True
        '
        'TTSSprache
        '
        Me.TTSSprache.FormattingEnabled = True
        Me.TTSSprache.ItemHeight = 13
        Me.TTSSprache.Location = New System.Drawing.Point(314, 439)
        Me.TTSSprache.Name = "TTSSprache"
        Me.TTSSprache.Size = New System.Drawing.Size(180, 21)
        Me.TTSSprache.TabIndex = 29
        Me.TTSSprache.Text = "Default"
        Me.ToolTip1.SetToolTip(Me.TTSSprache, "Select the language")
        Me.TTSSprache.Visible = False
        '
        'AllwaysLeftUp
        '
        Me.AllwaysLeftUp.AutoSize = True
        Me.AllwaysLeftUp.Location = New System.Drawing.Point(129, 237)
        Me.AllwaysLeftUp.Name = "AllwaysLeftUp"
        Me.AllwaysLeftUp.Size = New System.Drawing.Size(139, 17)
        Me.AllwaysLeftUp.TabIndex = 30
        Me.AllwaysLeftUp.Text = "Hold in left upper corner"
        Me.ToolTip1.SetToolTip(Me.AllwaysLeftUp, "Hold the display fix in the upper left corner of the main screen, the window can'" & _
                "t be moved")
        Me.AllwaysLeftUp.UseVisualStyleBackColor = True
        '
        'Escape
        '
        Me.Escape.Location = New System.Drawing.Point(129, 388)
        Me.Escape.Name = "Escape"
        Me.Escape.Size = New System.Drawing.Size(94, 24)
        Me.Escape.TabIndex = 32
        Me.Escape.Text = "Exit (Esc)"
        Me.ToolTip1.SetToolTip(Me.Escape, "Exit und starts operating (no save)")
        Me.Escape.UseVisualStyleBackColor = True
        '
        'ExFuncKey
        '
        Me.ExFuncKey.AutoSize = True
        Me.ExFuncKey.Location = New System.Drawing.Point(3, 24)
        Me.ExFuncKey.Name = "ExFuncKey"
        Me.ExFuncKey.Size = New System.Drawing.Size(130, 17)
        Me.ExFuncKey.TabIndex = 33
        Me.ExFuncKey.Text = "External function keys"
        Me.ToolTip1.SetToolTip(Me.ExFuncKey, "Shows the (virtual) direct dial keys")
        Me.ExFuncKey.UseVisualStyleBackColor = True
        '
        'HSD
        '
        Me.HSD.AutoSize = True
        Me.HSD.Location = New System.Drawing.Point(3, 44)
        Me.HSD.Name = "HSD"
        Me.HSD.Size = New System.Drawing.Size(111, 17)
        Me.HSD.TabIndex = 34
        Me.HSD.Text = "Hide small Display"
        Me.ToolTip1.SetToolTip(Me.HSD, "to show only the external function keys")
        Me.HSD.UseVisualStyleBackColor = True
        '
        'TTSein
        '
        Me.TTSein.AutoSize = True
        Me.TTSein.Location = New System.Drawing.Point(6, 19)
        Me.TTSein.Name = "TTSein"
        Me.TTSein.Size = New System.Drawing.Size(145, 17)
        Me.TTSein.TabIndex = 36
        Me.TTSein.Text = "Eneable Text To Speech"
        Me.ToolTip1.SetToolTip(Me.TTSein, "for blind people, swich the TTS on/off, please note that language is setted corre" & _
                "ctly")
        Me.TTSein.UseVisualStyleBackColor = True
        '
        'Fkeys
        '
        Me.Fkeys.AutoSize = True
        Me.Fkeys.Location = New System.Drawing.Point(3, 4)
        Me.Fkeys.Name = "Fkeys"
        Me.Fkeys.Size = New System.Drawing.Size(92, 17)
        Me.Fkeys.TabIndex = 35
        Me.Fkeys.Text = "Function keys"
        Me.ToolTip1.SetToolTip(Me.Fkeys, "Shows the direct dial keys")
        Me.Fkeys.UseVisualStyleBackColor = True
        '
        'PathTTS
        '
        Me.PathTTS.Location = New System.Drawing.Point(108, 42)
        Me.PathTTS.Name = "PathTTS"
        Me.PathTTS.Size = New System.Drawing.Size(304, 20)
        Me.PathTTS.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.PathTTS, "set path to directory where the TTS wave files are stored")
        '
        'TTSbut
        '
        Me.TTSbut.Location = New System.Drawing.Point(6, 40)
        Me.TTSbut.Name = "TTSbut"
        Me.TTSbut.Size = New System.Drawing.Size(96, 23)
        Me.TTSbut.TabIndex = 39
        Me.TTSbut.Text = "Browse..."
        Me.ToolTip1.SetToolTip(Me.TTSbut, "set path to directory where the TTS wave files are stored")
        Me.TTSbut.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "phone user"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "phone password"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Language"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(218, 437)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(123, 439)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 31
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'TTStimer
        '
        Me.TTStimer.Interval = 200
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Fkeys)
        Me.Panel2.Controls.Add(Me.keys90)
        Me.Panel2.Controls.Add(Me.keys60)
        Me.Panel2.Controls.Add(Me.keys30)
        Me.Panel2.Controls.Add(Me.HSD)
        Me.Panel2.Controls.Add(Me.ExFuncKey)
        Me.Panel2.Location = New System.Drawing.Point(300, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(243, 68)
        Me.Panel2.TabIndex = 37
        '
        'keys90
        '
        Me.keys90.AutoSize = True
        Me.keys90.Location = New System.Drawing.Point(174, 44)
        Me.keys90.Name = "keys90"
        Me.keys90.Size = New System.Drawing.Size(62, 17)
        Me.keys90.TabIndex = 2
        Me.keys90.TabStop = True
        Me.keys90.Text = "90 keys"
        Me.keys90.UseVisualStyleBackColor = True
        '
        'keys60
        '
        Me.keys60.AutoSize = True
        Me.keys60.Location = New System.Drawing.Point(174, 23)
        Me.keys60.Name = "keys60"
        Me.keys60.Size = New System.Drawing.Size(59, 17)
        Me.keys60.TabIndex = 1
        Me.keys60.TabStop = True
        Me.keys60.Text = "60keys"
        Me.keys60.UseVisualStyleBackColor = True
        '
        'keys30
        '
        Me.keys30.AutoSize = True
        Me.keys30.Location = New System.Drawing.Point(174, 3)
        Me.keys30.Name = "keys30"
        Me.keys30.Size = New System.Drawing.Size(62, 17)
        Me.keys30.TabIndex = 0
        Me.keys30.TabStop = True
        Me.keys30.Text = "30 keys"
        Me.keys30.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(21, 121)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 36)
        Me.Button3.TabIndex = 38
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'TTSplayer
        '
        Me.TTSplayer.Enabled = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ownWQ)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TTSein)
        Me.GroupBox1.Controls.Add(Me.PathTTS)
        Me.GroupBox1.Controls.Add(Me.TTSbut)
        Me.GroupBox1.Location = New System.Drawing.Point(123, 275)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 107)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TTS"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(21, 165)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 25)
        Me.Button4.TabIndex = 44
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Number WQ"
        Me.ToolTip1.SetToolTip(Me.Label5, "to skip playing the own WQ number")
        '
        'ownWQ
        '
        Me.ownWQ.Location = New System.Drawing.Point(108, 74)
        Me.ownWQ.Name = "ownWQ"
        Me.ownWQ.Size = New System.Drawing.Size(138, 20)
        Me.ownWQ.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.ownWQ, "Phone password (Example: ip240)")
        '
        'BigDisp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 423)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Escape)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.AllwaysLeftUp)
        Me.Controls.Add(Me.TTSSprache)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ImmerImVG)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Sprache)
        Me.Controls.Add(Me.ShowTrace)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PhonePw)
        Me.Controls.Add(Me.PhoneUser)
        Me.Controls.Add(Me.Keymap)
        Me.Controls.Add(Me.Display1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ResetDSP)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.ExitAndStart)
        Me.Controls.Add(Me.Display0)
        Me.Controls.Add(Me.Popup)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.IPadresse)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(584, 500)
        Me.Name = "BigDisp"
        Me.Text = "pelvovo Desktop Display Setup"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
