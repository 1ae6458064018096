<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BD1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Zeile1 = New System.Windows.Forms.Label()
        Me.Zeile2 = New System.Windows.Forms.Label()
        Me.Zeile3 = New System.Windows.Forms.Label()
        Me.Zeile4 = New System.Windows.Forms.Label()
        Me.Zeile5 = New System.Windows.Forms.Label()
        Me.Zeile6 = New System.Windows.Forms.Label()
        Me.Zeile7 = New System.Windows.Forms.Label()
        Me.Zeile8 = New System.Windows.Forms.Label()
        Me.Zeile9 = New System.Windows.Forms.Label()
        Me.Zeile10 = New System.Windows.Forms.Label()
        Me.CL1 = New System.Windows.Forms.Label()
        Me.CL2 = New System.Windows.Forms.Label()
        Me.CL3 = New System.Windows.Forms.Label()
        Me.CL4 = New System.Windows.Forms.Label()
        Me.CL5 = New System.Windows.Forms.Label()
        Me.CL6 = New System.Windows.Forms.Label()
        Me.Lamp1 = New System.Windows.Forms.Label()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.Lamp2 = New System.Windows.Forms.Label()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.Lamp3 = New System.Windows.Forms.Label()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.Lamp4 = New System.Windows.Forms.Label()
        Me.Lab4 = New System.Windows.Forms.Label()
        Me.Lamp5 = New System.Windows.Forms.Label()
        Me.Lab5 = New System.Windows.Forms.Label()
        Me.Lamp6 = New System.Windows.Forms.Label()
        Me.Lab6 = New System.Windows.Forms.Label()
        Me.Lamp7 = New System.Windows.Forms.Label()
        Me.Lab7 = New System.Windows.Forms.Label()
        Me.Datum = New System.Windows.Forms.Label()
        Me.Zeit = New System.Windows.Forms.Label()
        Me.FT1 = New System.Windows.Forms.Button()
        Me.FT2 = New System.Windows.Forms.Button()
        Me.FT3 = New System.Windows.Forms.Button()
        Me.FT4 = New System.Windows.Forms.Button()
        Me.FT5 = New System.Windows.Forms.Button()
        Me.FT6 = New System.Windows.Forms.Button()
        Me.FT7 = New System.Windows.Forms.Button()
        Me.FT8 = New System.Windows.Forms.Button()
        Me.FT9 = New System.Windows.Forms.Button()
        Me.FT10 = New System.Windows.Forms.Button()
        Me.Ncw = New System.Windows.Forms.Label()
        Me.GZeit = New System.Windows.Forms.Label()
        Me.TTSlabel = New System.Windows.Forms.Label()
        Me.Konfig = New System.Windows.Forms.Button()
        Me.TTSMonitor = New System.Windows.Forms.Label()
        Me.TraceGroup = New System.Windows.Forms.GroupBox()
        Me.TraceButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DspCNT = New System.Windows.Forms.Label()
        Me.Keytimer = New System.Windows.Forms.Timer(Me.components)
        Me.TraceGroup.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Zeile1
        '
        Me.Zeile1.Location = New System.Drawing.Point(16, 8)
        Me.Zeile1.Name = "Zeile1"
        Me.Zeile1.Size = New System.Drawing.Size(210, 18)
        '
        'Zeile2
        '
        Me.Zeile2.Location = New System.Drawing.Point(16, 28)
        Me.Zeile2.Name = "Zeile2"
        Me.Zeile2.Size = New System.Drawing.Size(210, 18)
        '
        'Zeile3
        '
        Me.Zeile3.Location = New System.Drawing.Point(16, 48)
        Me.Zeile3.Name = "Zeile3"
        Me.Zeile3.Size = New System.Drawing.Size(210, 18)
        '
        'Zeile4
        '
        Me.Zeile4.Location = New System.Drawing.Point(16, 68)
        Me.Zeile4.Name = "Zeile4"
        Me.Zeile4.Size = New System.Drawing.Size(210, 18)
        '
        'Zeile5
        '
        Me.Zeile5.Location = New System.Drawing.Point(16, 88)
        Me.Zeile5.Name = "Zeile5"
        Me.Zeile5.Size = New System.Drawing.Size(210, 18)
        '
        'Zeile6
        '
        Me.Zeile6.Location = New System.Drawing.Point(16, 108)
        Me.Zeile6.Name = "Zeile6"
        Me.Zeile6.Size = New System.Drawing.Size(210, 18)
        '
        'Zeile7
        '
        Me.Zeile7.Location = New System.Drawing.Point(16, 128)
        Me.Zeile7.Name = "Zeile7"
        Me.Zeile7.Size = New System.Drawing.Size(210, 18)
        '
        'Zeile8
        '
        Me.Zeile8.Location = New System.Drawing.Point(16, 148)
        Me.Zeile8.Name = "Zeile8"
        Me.Zeile8.Size = New System.Drawing.Size(210, 18)
        '
        'Zeile9
        '
        Me.Zeile9.Location = New System.Drawing.Point(16, 168)
        Me.Zeile9.Name = "Zeile9"
        Me.Zeile9.Size = New System.Drawing.Size(210, 18)
        '
        'Zeile10
        '
        Me.Zeile10.Location = New System.Drawing.Point(16, 188)
        Me.Zeile10.Name = "Zeile10"
        Me.Zeile10.Size = New System.Drawing.Size(210, 18)
        '
        'CL1
        '
        Me.CL1.Location = New System.Drawing.Point(4, 10)
        Me.CL1.Name = "CL1"
        Me.CL1.Size = New System.Drawing.Size(8, 14)
        Me.CL1.BackColor = System.Drawing.Color.White
        '
        'CL2
        '
        Me.CL2.Location = New System.Drawing.Point(4, 30)
        Me.CL2.Name = "CL2"
        Me.CL2.Size = New System.Drawing.Size(8, 14)
        Me.CL2.BackColor = System.Drawing.Color.White
        '
        'CL3
        '
        Me.CL3.Location = New System.Drawing.Point(4, 50)
        Me.CL3.Name = "CL3"
        Me.CL3.Size = New System.Drawing.Size(8, 14)
        Me.CL3.BackColor = System.Drawing.Color.White
        '
        'CL4
        '
        Me.CL4.Location = New System.Drawing.Point(4, 70)
        Me.CL4.Name = "CL4"
        Me.CL4.Size = New System.Drawing.Size(8, 14)
        Me.CL4.BackColor = System.Drawing.Color.White
        '
        'CL5
        '
        Me.CL5.Location = New System.Drawing.Point(4, 90)
        Me.CL5.Name = "CL5"
        Me.CL5.Size = New System.Drawing.Size(8, 14)
        Me.CL5.BackColor = System.Drawing.Color.White
        '
        'CL6
        '
        Me.CL6.Location = New System.Drawing.Point(4, 110)
        Me.CL6.Name = "CL6"
        Me.CL6.Size = New System.Drawing.Size(8, 14)
        Me.CL6.BackColor = System.Drawing.Color.White
        '
        'Lamp1
        '
        Me.Lamp1.Location = New System.Drawing.Point(296, 10)
        Me.Lamp1.Name = "Lamp1"
        Me.Lamp1.Size = New System.Drawing.Size(8, 14)
        Me.Lamp1.BackColor = System.Drawing.Color.White
        '
        'Lab1
        '
        Me.Lab1.Location = New System.Drawing.Point(310, 8)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(180, 18)
        '
        'Lamp2
        '
        Me.Lamp2.Location = New System.Drawing.Point(296, 30)
        Me.Lamp2.Name = "Lamp2"
        Me.Lamp2.Size = New System.Drawing.Size(8, 14)
        Me.Lamp2.BackColor = System.Drawing.Color.White
        '
        'Lab2
        '
        Me.Lab2.Location = New System.Drawing.Point(310, 28)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(180, 18)
        '
        'Lamp3
        '
        Me.Lamp3.Location = New System.Drawing.Point(296, 50)
        Me.Lamp3.Name = "Lamp3"
        Me.Lamp3.Size = New System.Drawing.Size(8, 14)
        Me.Lamp3.BackColor = System.Drawing.Color.White
        '
        'Lab3
        '
        Me.Lab3.Location = New System.Drawing.Point(310, 48)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(180, 18)
        '
        'Lamp4
        '
        Me.Lamp4.Location = New System.Drawing.Point(296, 70)
        Me.Lamp4.Name = "Lamp4"
        Me.Lamp4.Size = New System.Drawing.Size(8, 14)
        Me.Lamp4.BackColor = System.Drawing.Color.White
        '
        'Lab4
        '
        Me.Lab4.Location = New System.Drawing.Point(310, 68)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Size = New System.Drawing.Size(180, 18)
        '
        'Lamp5
        '
        Me.Lamp5.Location = New System.Drawing.Point(296, 90)
        Me.Lamp5.Name = "Lamp5"
        Me.Lamp5.Size = New System.Drawing.Size(8, 14)
        Me.Lamp5.BackColor = System.Drawing.Color.White
        '
        'Lab5
        '
        Me.Lab5.Location = New System.Drawing.Point(310, 88)
        Me.Lab5.Name = "Lab5"
        Me.Lab5.Size = New System.Drawing.Size(180, 18)
        '
        'Lamp6
        '
        Me.Lamp6.Location = New System.Drawing.Point(296, 110)
        Me.Lamp6.Name = "Lamp6"
        Me.Lamp6.Size = New System.Drawing.Size(8, 14)
        Me.Lamp6.BackColor = System.Drawing.Color.White
        '
        'Lab6
        '
        Me.Lab6.Location = New System.Drawing.Point(310, 108)
        Me.Lab6.Name = "Lab6"
        Me.Lab6.Size = New System.Drawing.Size(180, 18)
        '
        'Lamp7
        '
        Me.Lamp7.Location = New System.Drawing.Point(296, 130)
        Me.Lamp7.Name = "Lamp7"
        Me.Lamp7.Size = New System.Drawing.Size(8, 14)
        Me.Lamp7.BackColor = System.Drawing.Color.White
        '
        'Lab7
        '
        Me.Lab7.Location = New System.Drawing.Point(310, 128)
        Me.Lab7.Name = "Lab7"
        Me.Lab7.Size = New System.Drawing.Size(180, 18)
        '
        'Datum
        '
        Me.Datum.Location = New System.Drawing.Point(310, 168)
        Me.Datum.Name = "Datum"
        Me.Datum.Size = New System.Drawing.Size(180, 18)
        '
        'Zeit
        '
        Me.Zeit.Location = New System.Drawing.Point(310, 188)
        Me.Zeit.Name = "Zeit"
        Me.Zeit.Size = New System.Drawing.Size(180, 18)
        '
        'FT1
        '
        Me.FT1.Location = New System.Drawing.Point(516, 6)
        Me.FT1.Name = "FT1"
        Me.FT1.Size = New System.Drawing.Size(124, 22)
        '
        'FT2
        '
        Me.FT2.Location = New System.Drawing.Point(516, 30)
        Me.FT2.Name = "FT2"
        Me.FT2.Size = New System.Drawing.Size(124, 22)
        '
        'FT3
        '
        Me.FT3.Location = New System.Drawing.Point(516, 54)
        Me.FT3.Name = "FT3"
        Me.FT3.Size = New System.Drawing.Size(124, 22)
        '
        'FT4
        '
        Me.FT4.Location = New System.Drawing.Point(516, 78)
        Me.FT4.Name = "FT4"
        Me.FT4.Size = New System.Drawing.Size(124, 22)
        '
        'FT5
        '
        Me.FT5.Location = New System.Drawing.Point(516, 102)
        Me.FT5.Name = "FT5"
        Me.FT5.Size = New System.Drawing.Size(124, 22)
        '
        'FT6
        '
        Me.FT6.Location = New System.Drawing.Point(516, 126)
        Me.FT6.Name = "FT6"
        Me.FT6.Size = New System.Drawing.Size(124, 22)
        '
        'FT7
        '
        Me.FT7.Location = New System.Drawing.Point(516, 150)
        Me.FT7.Name = "FT7"
        Me.FT7.Size = New System.Drawing.Size(124, 22)
        '
        'FT8
        '
        Me.FT8.Location = New System.Drawing.Point(516, 174)
        Me.FT8.Name = "FT8"
        Me.FT8.Size = New System.Drawing.Size(124, 22)
        '
        'FT9
        '
        Me.FT9.Location = New System.Drawing.Point(516, 198)
        Me.FT9.Name = "FT9"
        Me.FT9.Size = New System.Drawing.Size(124, 22)
        Me.FT9.Visible = False
        '
        'FT10
        '
        Me.FT10.Location = New System.Drawing.Point(516, 222)
        Me.FT10.Name = "FT10"
        Me.FT10.Size = New System.Drawing.Size(124, 22)
        Me.FT10.Visible = False
        '
        'Ncw
        '
        Me.Ncw.Location = New System.Drawing.Point(16, 212)
        Me.Ncw.Name = "Ncw"
        Me.Ncw.Size = New System.Drawing.Size(40, 18)
        '
        'GZeit
        '
        Me.GZeit.Location = New System.Drawing.Point(60, 212)
        Me.GZeit.Name = "GZeit"
        Me.GZeit.Size = New System.Drawing.Size(60, 18)
        '
        'TTSlabel
        '
        Me.TTSlabel.Location = New System.Drawing.Point(130, 212)
        Me.TTSlabel.Name = "TTSlabel"
        Me.TTSlabel.Size = New System.Drawing.Size(50, 18)
        Me.TTSlabel.Text = "TTS:"
        '
        'Konfig
        '
        Me.Konfig.Location = New System.Drawing.Point(190, 209)
        Me.Konfig.Name = "Konfig"
        Me.Konfig.Size = New System.Drawing.Size(90, 24)
        Me.Konfig.Text = "Setup"
        '
        'TTSMonitor
        '
        Me.TTSMonitor.Location = New System.Drawing.Point(16, 238)
        Me.TTSMonitor.Name = "TTSMonitor"
        Me.TTSMonitor.Size = New System.Drawing.Size(270, 18)
        '
        'TraceGroup
        '
        Me.TraceGroup.Controls.Add(Me.TraceButton)
        Me.TraceGroup.Location = New System.Drawing.Point(4, 258)
        Me.TraceGroup.Name = "TraceGroup"
        Me.TraceGroup.Size = New System.Drawing.Size(140, 48)
        Me.TraceGroup.Text = "Trace"
        '
        'TraceButton
        '
        Me.TraceButton.Location = New System.Drawing.Point(8, 18)
        Me.TraceButton.Name = "TraceButton"
        Me.TraceButton.Size = New System.Drawing.Size(120, 24)
        Me.TraceButton.Text = "Start"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DspCNT)
        Me.GroupBox1.Location = New System.Drawing.Point(150, 258)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 48)
        Me.GroupBox1.Text = "Screens"
        '
        'DspCNT
        '
        Me.DspCNT.Location = New System.Drawing.Point(8, 20)
        Me.DspCNT.Name = "DspCNT"
        Me.DspCNT.Size = New System.Drawing.Size(120, 18)
        '
        'Keytimer
        '
        '
        'BD1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(645, 310)
        Me.Controls.Add(Me.Zeile1)
        Me.Controls.Add(Me.Zeile2)
        Me.Controls.Add(Me.Zeile3)
        Me.Controls.Add(Me.Zeile4)
        Me.Controls.Add(Me.Zeile5)
        Me.Controls.Add(Me.Zeile6)
        Me.Controls.Add(Me.Zeile7)
        Me.Controls.Add(Me.Zeile8)
        Me.Controls.Add(Me.Zeile9)
        Me.Controls.Add(Me.Zeile10)
        Me.Controls.Add(Me.CL1)
        Me.Controls.Add(Me.CL2)
        Me.Controls.Add(Me.CL3)
        Me.Controls.Add(Me.CL4)
        Me.Controls.Add(Me.CL5)
        Me.Controls.Add(Me.CL6)
        Me.Controls.Add(Me.Lamp1)
        Me.Controls.Add(Me.Lab1)
        Me.Controls.Add(Me.Lamp2)
        Me.Controls.Add(Me.Lab2)
        Me.Controls.Add(Me.Lamp3)
        Me.Controls.Add(Me.Lab3)
        Me.Controls.Add(Me.Lamp4)
        Me.Controls.Add(Me.Lab4)
        Me.Controls.Add(Me.Lamp5)
        Me.Controls.Add(Me.Lab5)
        Me.Controls.Add(Me.Lamp6)
        Me.Controls.Add(Me.Lab6)
        Me.Controls.Add(Me.Lamp7)
        Me.Controls.Add(Me.Lab7)
        Me.Controls.Add(Me.Datum)
        Me.Controls.Add(Me.Zeit)
        Me.Controls.Add(Me.FT1)
        Me.Controls.Add(Me.FT2)
        Me.Controls.Add(Me.FT3)
        Me.Controls.Add(Me.FT4)
        Me.Controls.Add(Me.FT5)
        Me.Controls.Add(Me.FT6)
        Me.Controls.Add(Me.FT7)
        Me.Controls.Add(Me.FT8)
        Me.Controls.Add(Me.FT9)
        Me.Controls.Add(Me.FT10)
        Me.Controls.Add(Me.Ncw)
        Me.Controls.Add(Me.GZeit)
        Me.Controls.Add(Me.TTSlabel)
        Me.Controls.Add(Me.Konfig)
        Me.Controls.Add(Me.TTSMonitor)
        Me.Controls.Add(Me.TraceGroup)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Name = "BD1"
        Me.TraceGroup.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Zeile1 As System.Windows.Forms.Label
    Friend WithEvents Zeile2 As System.Windows.Forms.Label
    Friend WithEvents Zeile3 As System.Windows.Forms.Label
    Friend WithEvents Zeile4 As System.Windows.Forms.Label
    Friend WithEvents Zeile5 As System.Windows.Forms.Label
    Friend WithEvents Zeile6 As System.Windows.Forms.Label
    Friend WithEvents Zeile7 As System.Windows.Forms.Label
    Friend WithEvents Zeile8 As System.Windows.Forms.Label
    Friend WithEvents Zeile9 As System.Windows.Forms.Label
    Friend WithEvents Zeile10 As System.Windows.Forms.Label
    Friend WithEvents CL1 As System.Windows.Forms.Label
    Friend WithEvents CL2 As System.Windows.Forms.Label
    Friend WithEvents CL3 As System.Windows.Forms.Label
    Friend WithEvents CL4 As System.Windows.Forms.Label
    Friend WithEvents CL5 As System.Windows.Forms.Label
    Friend WithEvents CL6 As System.Windows.Forms.Label
    Friend WithEvents Lamp1 As System.Windows.Forms.Label
    Friend WithEvents Lab1 As System.Windows.Forms.Label
    Friend WithEvents Lamp2 As System.Windows.Forms.Label
    Friend WithEvents Lab2 As System.Windows.Forms.Label
    Friend WithEvents Lamp3 As System.Windows.Forms.Label
    Friend WithEvents Lab3 As System.Windows.Forms.Label
    Friend WithEvents Lamp4 As System.Windows.Forms.Label
    Friend WithEvents Lab4 As System.Windows.Forms.Label
    Friend WithEvents Lamp5 As System.Windows.Forms.Label
    Friend WithEvents Lab5 As System.Windows.Forms.Label
    Friend WithEvents Lamp6 As System.Windows.Forms.Label
    Friend WithEvents Lab6 As System.Windows.Forms.Label
    Friend WithEvents Lamp7 As System.Windows.Forms.Label
    Friend WithEvents Lab7 As System.Windows.Forms.Label
    Friend WithEvents Datum As System.Windows.Forms.Label
    Friend WithEvents Zeit As System.Windows.Forms.Label
    Friend WithEvents FT1 As System.Windows.Forms.Button
    Friend WithEvents FT2 As System.Windows.Forms.Button
    Friend WithEvents FT3 As System.Windows.Forms.Button
    Friend WithEvents FT4 As System.Windows.Forms.Button
    Friend WithEvents FT5 As System.Windows.Forms.Button
    Friend WithEvents FT6 As System.Windows.Forms.Button
    Friend WithEvents FT7 As System.Windows.Forms.Button
    Friend WithEvents FT8 As System.Windows.Forms.Button
    Friend WithEvents FT9 As System.Windows.Forms.Button
    Friend WithEvents FT10 As System.Windows.Forms.Button
    Friend WithEvents Ncw As System.Windows.Forms.Label
    Friend WithEvents GZeit As System.Windows.Forms.Label
    Friend WithEvents TTSlabel As System.Windows.Forms.Label
    Friend WithEvents Konfig As System.Windows.Forms.Button
    Friend WithEvents TTSMonitor As System.Windows.Forms.Label
    Friend WithEvents TraceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TraceButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DspCNT As System.Windows.Forms.Label
    Friend WithEvents Keytimer As System.Windows.Forms.Timer
End Class
