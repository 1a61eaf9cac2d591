Partial Class frm_StartLogo
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    'Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Startzeit As System.Windows.Forms.Timer
    Friend WithEvents LabelVersion As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_StartLogo))
        Me.Startzeit = New System.Windows.Forms.Timer(Me.components)
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Startzeit
        '
        Me.Startzeit.Enabled = True
        Me.Startzeit.Interval = 6000
        '
        'LabelVersion
        '
        Me.LabelVersion.BackColor = System.Drawing.Color.DimGray
        Me.LabelVersion.Enabled = False
        Me.LabelVersion.Location = New System.Drawing.Point(8, 152)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(112, 16)
        Me.LabelVersion.TabIndex = 0
        '
        'frm_StartLogo
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(496, 198)
        Me.Controls.Add(Me.LabelVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frm_StartLogo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "norvoza"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
