''' <summary>
''' Splash form sized to its background image that shows the application's product version. It
''' closes itself on whichever comes first: a tick of the Startzeit timer, the form being entered,
''' or a mouse press, each routed through CloseStartLogo.
''' </summary>
Public Class frm_StartLogo

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu
        Me.Height = Me.BackgroundImage.Height
        Me.Width = Me.BackgroundImage.Width
    End Sub

    Private Sub Startzeit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Startzeit.Tick
        CloseStartLogo()
    End Sub

    Private Sub StartLogo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        CloseStartLogo()
    End Sub

    Private Sub StartLogo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        CloseStartLogo()
    End Sub

    Public Sub CloseStartLogo()
        Me.Close() ' den SplitScreen abschalten
    End Sub

    Private Sub StartLogo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LabelVersion.ForeColor = Color.Gray
        Me.LabelVersion.BackColor = Color.Transparent
        Me.LabelVersion.Anchor = AnchorStyles.Right
        Me.LabelVersion.Text = "Ver." + Application.ProductVersion
    End Sub

End Class
