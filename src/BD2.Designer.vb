<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BD2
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
        Me.Ncw = New System.Windows.Forms.Label()
        Me.GZeit = New System.Windows.Forms.Label()
        Me.TTSlabel = New System.Windows.Forms.Label()
        Me.TraceGroup = New System.Windows.Forms.GroupBox()
        Me.TraceButton = New System.Windows.Forms.Button()
        Me.DspCNT = New System.Windows.Forms.Label()
        Me.TraceGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Zeile1
        '
        Me.Zeile1.Location = New System.Drawing.Point(24, 10)
        Me.Zeile1.Name = "Zeile1"
        Me.Zeile1.Size = New System.Drawing.Size(310, 26)
        '
        'Zeile2
        '
        Me.Zeile2.Location = New System.Drawing.Point(24, 40)
        Me.Zeile2.Name = "Zeile2"
        Me.Zeile2.Size = New System.Drawing.Size(310, 26)
        '
        'Zeile3
        '
        Me.Zeile3.Location = New System.Drawing.Point(24, 70)
        Me.Zeile3.Name = "Zeile3"
        Me.Zeile3.Size = New System.Drawing.Size(310, 26)
        '
        'Zeile4
        '
        Me.Zeile4.Location = New System.Drawing.Point(24, 100)
        Me.Zeile4.Name = "Zeile4"
        Me.Zeile4.Size = New System.Drawing.Size(310, 26)
        '
        'Zeile5
        '
        Me.Zeile5.Location = New System.Drawing.Point(24, 130)
        Me.Zeile5.Name = "Zeile5"
        Me.Zeile5.Size = New System.Drawing.Size(310, 26)
        '
        'Zeile6
        '
        Me.Zeile6.Location = New System.Drawing.Point(24, 160)
        Me.Zeile6.Name = "Zeile6"
        Me.Zeile6.Size = New System.Drawing.Size(310, 26)
        '
        'Zeile7
        '
        Me.Zeile7.Location = New System.Drawing.Point(24, 190)
        Me.Zeile7.Name = "Zeile7"
        Me.Zeile7.Size = New System.Drawing.Size(310, 26)
        '
        'Zeile8
        '
        Me.Zeile8.Location = New System.Drawing.Point(24, 220)
        Me.Zeile8.Name = "Zeile8"
        Me.Zeile8.Size = New System.Drawing.Size(310, 26)
        '
        'Zeile9
        '
        Me.Zeile9.Location = New System.Drawing.Point(24, 250)
        Me.Zeile9.Name = "Zeile9"
        Me.Zeile9.Size = New System.Drawing.Size(310, 26)
        '
        'Zeile10
        '
        Me.Zeile10.Location = New System.Drawing.Point(24, 280)
        Me.Zeile10.Name = "Zeile10"
        Me.Zeile10.Size = New System.Drawing.Size(310, 26)
        '
        'CL1
        '
        Me.CL1.Location = New System.Drawing.Point(6, 12)
        Me.CL1.Name = "CL1"
        Me.CL1.Size = New System.Drawing.Size(12, 22)
        Me.CL1.BackColor = System.Drawing.Color.White
        '
        'CL2
        '
        Me.CL2.Location = New System.Drawing.Point(6, 42)
        Me.CL2.Name = "CL2"
        Me.CL2.Size = New System.Drawing.Size(12, 22)
        Me.CL2.BackColor = System.Drawing.Color.White
        '
        'CL3
        '
        Me.CL3.Location = New System.Drawing.Point(6, 72)
        Me.CL3.Name = "CL3"
        Me.CL3.Size = New System.Drawing.Size(12, 22)
        Me.CL3.BackColor = System.Drawing.Color.White
        '
        'CL4
        '
        Me.CL4.Location = New System.Drawing.Point(6, 102)
        Me.CL4.Name = "CL4"
        Me.CL4.Size = New System.Drawing.Size(12, 22)
        Me.CL4.BackColor = System.Drawing.Color.White
        '
        'CL5
        '
        Me.CL5.Location = New System.Drawing.Point(6, 132)
        Me.CL5.Name = "CL5"
        Me.CL5.Size = New System.Drawing.Size(12, 22)
        Me.CL5.BackColor = System.Drawing.Color.White
        '
        'CL6
        '
        Me.CL6.Location = New System.Drawing.Point(6, 162)
        Me.CL6.Name = "CL6"
        Me.CL6.Size = New System.Drawing.Size(12, 22)
        Me.CL6.BackColor = System.Drawing.Color.White
        '
        'Lamp1
        '
        Me.Lamp1.Location = New System.Drawing.Point(345, 12)
        Me.Lamp1.Name = "Lamp1"
        Me.Lamp1.Size = New System.Drawing.Size(12, 22)
        Me.Lamp1.BackColor = System.Drawing.Color.White
        '
        'Lab1
        '
        Me.Lab1.Location = New System.Drawing.Point(365, 10)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(130, 26)
        '
        'Lamp2
        '
        Me.Lamp2.Location = New System.Drawing.Point(345, 42)
        Me.Lamp2.Name = "Lamp2"
        Me.Lamp2.Size = New System.Drawing.Size(12, 22)
        Me.Lamp2.BackColor = System.Drawing.Color.White
        '
        'Lab2
        '
        Me.Lab2.Location = New System.Drawing.Point(365, 40)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(130, 26)
        '
        'Lamp3
        '
        Me.Lamp3.Location = New System.Drawing.Point(345, 72)
        Me.Lamp3.Name = "Lamp3"
        Me.Lamp3.Size = New System.Drawing.Size(12, 22)
        Me.Lamp3.BackColor = System.Drawing.Color.White
        '
        'Lab3
        '
        Me.Lab3.Location = New System.Drawing.Point(365, 70)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(130, 26)
        '
        'Lamp4
        '
        Me.Lamp4.Location = New System.Drawing.Point(345, 102)
        Me.Lamp4.Name = "Lamp4"
        Me.Lamp4.Size = New System.Drawing.Size(12, 22)
        Me.Lamp4.BackColor = System.Drawing.Color.White
        '
        'Lab4
        '
        Me.Lab4.Location = New System.Drawing.Point(365, 100)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Size = New System.Drawing.Size(130, 26)
        '
        'Lamp5
        '
        Me.Lamp5.Location = New System.Drawing.Point(345, 132)
        Me.Lamp5.Name = "Lamp5"
        Me.Lamp5.Size = New System.Drawing.Size(12, 22)
        Me.Lamp5.BackColor = System.Drawing.Color.White
        '
        'Lab5
        '
        Me.Lab5.Location = New System.Drawing.Point(365, 130)
        Me.Lab5.Name = "Lab5"
        Me.Lab5.Size = New System.Drawing.Size(130, 26)
        '
        'Lamp6
        '
        Me.Lamp6.Location = New System.Drawing.Point(345, 162)
        Me.Lamp6.Name = "Lamp6"
        Me.Lamp6.Size = New System.Drawing.Size(12, 22)
        Me.Lamp6.BackColor = System.Drawing.Color.White
        '
        'Lab6
        '
        Me.Lab6.Location = New System.Drawing.Point(365, 160)
        Me.Lab6.Name = "Lab6"
        Me.Lab6.Size = New System.Drawing.Size(130, 26)
        '
        'Lamp7
        '
        Me.Lamp7.Location = New System.Drawing.Point(345, 192)
        Me.Lamp7.Name = "Lamp7"
        Me.Lamp7.Size = New System.Drawing.Size(12, 22)
        Me.Lamp7.BackColor = System.Drawing.Color.White
        '
        'Lab7
        '
        Me.Lab7.Location = New System.Drawing.Point(365, 190)
        Me.Lab7.Name = "Lab7"
        Me.Lab7.Size = New System.Drawing.Size(130, 26)
        '
        'Datum
        '
        Me.Datum.Location = New System.Drawing.Point(365, 250)
        Me.Datum.Name = "Datum"
        Me.Datum.Size = New System.Drawing.Size(130, 26)
        '
        'Zeit
        '
        Me.Zeit.Location = New System.Drawing.Point(365, 280)
        Me.Zeit.Name = "Zeit"
        Me.Zeit.Size = New System.Drawing.Size(130, 26)
        '
        'Ncw
        '
        Me.Ncw.Location = New System.Drawing.Point(24, 316)
        Me.Ncw.Name = "Ncw"
        Me.Ncw.Size = New System.Drawing.Size(60, 26)
        '
        'GZeit
        '
        Me.GZeit.Location = New System.Drawing.Point(90, 316)
        Me.GZeit.Name = "GZeit"
        Me.GZeit.Size = New System.Drawing.Size(90, 26)
        '
        'TTSlabel
        '
        Me.TTSlabel.Location = New System.Drawing.Point(190, 316)
        Me.TTSlabel.Name = "TTSlabel"
        Me.TTSlabel.Size = New System.Drawing.Size(70, 26)
        Me.TTSlabel.Text = "TTS"
        '
        'TraceGroup
        '
        Me.TraceGroup.Controls.Add(Me.TraceButton)
        Me.TraceGroup.Controls.Add(Me.DspCNT)
        Me.TraceGroup.Location = New System.Drawing.Point(345, 310)
        Me.TraceGroup.Name = "TraceGroup"
        Me.TraceGroup.Size = New System.Drawing.Size(150, 60)
        Me.TraceGroup.Text = "Trace"
        '
        'TraceButton
        '
        Me.TraceButton.Location = New System.Drawing.Point(6, 22)
        Me.TraceButton.Name = "TraceButton"
        Me.TraceButton.Size = New System.Drawing.Size(80, 32)
        Me.TraceButton.Text = "Start"
        '
        'DspCNT
        '
        Me.DspCNT.Location = New System.Drawing.Point(90, 26)
        Me.DspCNT.Name = "DspCNT"
        Me.DspCNT.Size = New System.Drawing.Size(56, 26)
        '
        'BD2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(505, 380)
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
        Me.Controls.Add(Me.Ncw)
        Me.Controls.Add(Me.GZeit)
        Me.Controls.Add(Me.TTSlabel)
        Me.Controls.Add(Me.TraceGroup)
        Me.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Name = "BD2"
        Me.TraceGroup.ResumeLayout(False)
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
    Friend WithEvents Ncw As System.Windows.Forms.Label
    Friend WithEvents GZeit As System.Windows.Forms.Label
    Friend WithEvents TTSlabel As System.Windows.Forms.Label
    Friend WithEvents TraceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TraceButton As System.Windows.Forms.Button
    Friend WithEvents DspCNT As System.Windows.Forms.Label
End Class
