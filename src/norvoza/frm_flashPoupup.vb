Public Class frm_flashPoupup

    ''' <summary>
    ''' InitializeComponent must run first; Fortschritt and FlashBar are Nothing until then.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

End Class
