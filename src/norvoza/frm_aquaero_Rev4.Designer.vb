Partial Class frm_aquaero_Rev4
    Inherits frm_DeviceValues

    ' The label grid is built in Load, one caption and one value label per row.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frm_aquaero_Rev4
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(432, 296)
        Me.Name = "frm_aquaero_Rev4"
        ' The main window sets the stored bounds before Show: neither the MDI area places it nor font scaling resizes it.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "aquaero Revision 4"
        Me.ResumeLayout(False)
    End Sub

End Class
