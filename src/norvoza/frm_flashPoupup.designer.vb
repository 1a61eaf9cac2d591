Partial Class frm_flashPoupup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    Public WithEvents Fortschritt As MivoTix.Label
    Friend WithEvents FortschrittLabel As MivoTix.Label
    Public WithEvents FlashBar As MivoTix.BarGraph
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_flashPoupup))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Fortschritt = New MivoTix.Label
        Me.FortschrittLabel = New MivoTix.Label
        Me.FlashBar = New MivoTix.BarGraph
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Fortschritt)
        Me.GroupBox1.Controls.Add(Me.FortschrittLabel)
        Me.GroupBox1.Controls.Add(Me.FlashBar)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Flashvorgang"
        '
        'Fortschritt
        '
        Me.Fortschritt.Location = New System.Drawing.Point(312, 24)
        Me.Fortschritt.Name = "Fortschritt"
        Me.Fortschritt.Size = New System.Drawing.Size(48, 16)
        Me.Fortschritt.TabIndex = 5
        Me.Fortschritt.Text = "100 %"
        Me.Fortschritt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FortschrittLabel
        '
        Me.FortschrittLabel.Location = New System.Drawing.Point(16, 24)
        Me.FortschrittLabel.Name = "FortschrittLabel"
        Me.FortschrittLabel.Size = New System.Drawing.Size(104, 16)
        Me.FortschrittLabel.TabIndex = 4
        Me.FortschrittLabel.Text = "Fortschritt"
        '
        'FlashBar
        '
        Me.FlashBar.BarAlpha = CType(255, Byte)
        Me.FlashBar.BarAusrichtung = MivoTix.BarGraph.Ausrichtung.Balken
        Me.FlashBar.BarColor = System.Drawing.Color.Blue
        Me.FlashBar.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.FlashBar.BorderEnable = True
        Me.FlashBar.ColorGood = CType(resources.GetObject("FlashBar.ColorGood"), MivoTix.BarGraph.Farbverlauf)
        Me.FlashBar.ColorHigh = CType(resources.GetObject("FlashBar.ColorHigh"), MivoTix.BarGraph.Farbverlauf)
        Me.FlashBar.ColorLow = CType(resources.GetObject("FlashBar.ColorLow"), MivoTix.BarGraph.Farbverlauf)
        Me.FlashBar.ColorOver = CType(resources.GetObject("FlashBar.ColorOver"), MivoTix.BarGraph.Farbverlauf)
        Me.FlashBar.LinesColor = System.Drawing.Color.Black
        Me.FlashBar.LinesEnable = False
        Me.FlashBar.LinesFrequence = 10
        Me.FlashBar.Location = New System.Drawing.Point(16, 48)
        Me.FlashBar.Marker1 = CType(resources.GetObject("FlashBar.Marker1"), MivoTix.BarGraph.Marker)
        Me.FlashBar.Marker2 = CType(resources.GetObject("FlashBar.Marker2"), MivoTix.BarGraph.Marker)
        Me.FlashBar.Marker3 = CType(resources.GetObject("FlashBar.Marker3"), MivoTix.BarGraph.Marker)
        Me.FlashBar.Marker4 = CType(resources.GetObject("FlashBar.Marker4"), MivoTix.BarGraph.Marker)
        Me.FlashBar.MarkerWidth = 20
        Me.FlashBar.Maximum = 100
        Me.FlashBar.Minimum = 0
        Me.FlashBar.Name = "FlashBar"
        Me.FlashBar.Size = New System.Drawing.Size(344, 32)
        Me.FlashBar.SkaleColor = System.Drawing.Color.Black
        Me.FlashBar.SkaleEnable = True
        Me.FlashBar.SkaleFrequence = 30
        Me.FlashBar.SkaleWidth = 10
        Me.FlashBar.SkaleZoomBeginnPos = 15
        Me.FlashBar.SkaleZoomBeginnValue = 20
        Me.FlashBar.SkaleZoomEnable = False
        Me.FlashBar.SkaleZoomEndPos = 70
        Me.FlashBar.SkaleZoomEndValue = 55
        Me.FlashBar.Step = 10
        Me.FlashBar.Style = MivoTix.BarGraph.Styles.Standard
        Me.FlashBar.TabIndex = 3
        Me.FlashBar.TextEnable = True
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource1"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource2"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource3"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource4"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource5"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource6"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource7"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource8"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource9"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextListe.Add(CType(resources.GetObject("resource10"), MivoTix.BarGraph.Beschriftung))
        Me.FlashBar.TextWidth = 35
        Me.FlashBar.Value = 60
        '
        'frm_flashPoupup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(376, 104)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_flashPoupup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_flashPoupup"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
