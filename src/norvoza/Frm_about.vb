Imports System
Imports System.Windows.Forms
Imports System.Drawing.SystemIcons
Public Class frm_About
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' The sizing must run after InitializeComponent, because BackgroundImage is loaded there.
  ''' Without an image the Height line throws.
  ''' </summary>
  Public Sub New()
    MyBase.New()

    'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()

    'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    Me.Height = Me.BackgroundImage.Height + System.Windows.Forms.SystemInformation.CaptionButtonSize.Height

    ' The window takes the image width. Its height adds the caption button height to allow for the
    ' title bar.
    Me.Width = Me.BackgroundImage.Width
  End Sub

  Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    'Set the labels on the form to the values in the Assembly Info
    LabelCompany.BackColor = System.Drawing.Color.Transparent
    ' A transparent back colour lets the background image show through, and white text stays
    ' readable on it.
    LabelCompany.ForeColor = System.Drawing.Color.White
    ' These three texts come from the assembly attributes, not from the designer.
    LabelCompany.Text = System.Windows.Forms.Application.CompanyName

    LabelProduct.BackColor = System.Drawing.Color.Transparent
    LabelProduct.ForeColor = System.Drawing.Color.White
    LabelProduct.Text = System.Windows.Forms.Application.ProductName

    LabelVersion.BackColor = System.Drawing.Color.Transparent
    LabelVersion.ForeColor = System.Drawing.Color.White
    LabelVersion.Text = System.Windows.Forms.Application.ProductVersion

    LabelCopyright.BackColor = System.Drawing.Color.Transparent
    LabelCopyright.ForeColor = System.Drawing.Color.White
    LabelCopyright.Text = "© 2004 by Example Software"
  End Sub

  'Close the Dialog
  Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
    Me.Close()
  End Sub

  Private Sub ButtonSysInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
  End Sub

End Class
