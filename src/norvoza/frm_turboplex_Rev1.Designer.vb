Partial Class frm_turboplex_Rev1
    Inherits frm_DeviceValues

    ' The label grid is built in Load, one caption and one value label per row.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frm_turboplex_Rev1
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(432, 216)
        Me.Name = "frm_turboplex_Rev1"
        ' The main window sets the stored bounds before Show: neither the MDI area places it nor font scaling resizes it.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "turboplex Revision 1"
        Me.ResumeLayout(False)
    End Sub

End Class
