Partial Public Class frm_About

  Inherits System.Windows.Forms.Form
#Region " Vom Windows Form Designer generierter Code "

  'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  Friend WithEvents ButtonOK As System.Windows.Forms.Button
  Friend WithEvents LabelCompany As System.Windows.Forms.Label
  Friend WithEvents LabelProduct As System.Windows.Forms.Label
  Friend WithEvents LabelVersion As System.Windows.Forms.Label
  Friend WithEvents LabelCopyright As System.Windows.Forms.Label

  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_About))
    Me.LabelCompany = New System.Windows.Forms.Label
    Me.LabelProduct = New System.Windows.Forms.Label
    Me.LabelVersion = New System.Windows.Forms.Label
    Me.ButtonOK = New System.Windows.Forms.Button
    Me.LabelCopyright = New System.Windows.Forms.Label
    Me.SuspendLayout()
    '
    'LabelCompany
    '
    Me.LabelCompany.Location = New System.Drawing.Point(8, 8)
    Me.LabelCompany.Name = "LabelCompany"
    Me.LabelCompany.Size = New System.Drawing.Size(280, 16)
    Me.LabelCompany.TabIndex = 0
    '
    'LabelProduct
    '
    Me.LabelProduct.Location = New System.Drawing.Point(8, 24)
    Me.LabelProduct.Name = "LabelProduct"
    Me.LabelProduct.Size = New System.Drawing.Size(280, 16)
    Me.LabelProduct.TabIndex = 1
    '
    'LabelVersion
    '
    Me.LabelVersion.Location = New System.Drawing.Point(8, 40)
    Me.LabelVersion.Name = "LabelVersion"
    Me.LabelVersion.Size = New System.Drawing.Size(280, 16)
    Me.LabelVersion.TabIndex = 2
    '
    'ButtonOK
    '
    Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.ButtonOK.Location = New System.Drawing.Point(184, 88)
    Me.ButtonOK.Name = "ButtonOK"
    Me.ButtonOK.Size = New System.Drawing.Size(104, 24)
    Me.ButtonOK.TabIndex = 3
    Me.ButtonOK.Text = "OK"
    '
    'LabelCopyright
    '
    Me.LabelCopyright.Location = New System.Drawing.Point(8, 56)
    Me.LabelCopyright.Name = "LabelCopyright"
    Me.LabelCopyright.Size = New System.Drawing.Size(280, 16)
    Me.LabelCopyright.TabIndex = 4
    '
    'frm_About
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
    Me.ClientSize = New System.Drawing.Size(302, 119)
    Me.Controls.Add(Me.LabelCopyright)
    Me.Controls.Add(Me.ButtonOK)
    Me.Controls.Add(Me.LabelVersion)
    Me.Controls.Add(Me.LabelProduct)
    Me.Controls.Add(Me.LabelCompany)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frm_About"
    Me.Text = "Über norvoza"
    Me.ResumeLayout(False)

  End Sub

#End Region

End Class
