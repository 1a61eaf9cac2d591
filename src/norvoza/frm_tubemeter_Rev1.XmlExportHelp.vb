' Exports logged records of the current device to an XML file, and opens context help on F1. The
' user picks a target path and sets the range with date pickers and time boxes. Each time box
' rewrites its own text when editing ends, so the export can parse it. AddKeyHandles wires the F1
' handler into nested combo boxes.
Partial Public Class frm_tubemeter_Rev1
    Inherits System.Windows.Forms.Form

    Public Delegate Sub FlashenBeendetEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

#Region "trace"

#End Region

#Region "xml"

    Private Sub xml_SelectExportFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xml_SelectExportFile.Click
        Dim SaveFileDialog As New SaveFileDialog()

        SaveFileDialog.Filter = "XML files (*.xml)|*.xml"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.RestoreDirectory = True

        If SaveFileDialog.ShowDialog() = DialogResult.OK Then
            xml_SelectExportFilePath.Text = SaveFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Prefixing a fixed date lets Parse read the entry as a time of day. Text it cannot read falls
    ''' back to midnight, so "x" becomes 00:00:00, and the result is always written back as 24-hour
    ''' HH:mm:ss.
    ''' </summary>
    Private Sub xml_StartTimeSelect_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles xml_StartTimeSelect.TextEditEnd
        Dim ZeitII As DateTime
        Try
            ZeitII = DateTime.Parse("16.2.1992 " & xml_StartTimeSelect.Text)
        Catch
            ZeitII = DateTime.Parse("16.2.1992 00:00:00")
        End Try
        xml_StartTimeSelect.Text = ZeitII.ToString("HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Same rewrite as for the start time, so both boxes hold text the export can append to a date.
    ''' </summary>
    Private Sub xml_EndTimeSelect_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles xml_EndTimeSelect.TextEditEnd
        Dim ZeitII As DateTime
        Try
            ZeitII = DateTime.Parse("16.2.1992 " & xml_EndTimeSelect.Text)
        Catch
            ZeitII = DateTime.Parse("16.2.1992 00:00:00")
        End Try
        xml_EndTimeSelect.Text = ZeitII.ToString("HH:mm:ss")
    End Sub

    Private Sub xml_Export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xml_Export.Click
        ' The range comes from the xml date pickers and time boxes. "/" in the format becomes
        ' the current culture's date separator, so Parse reads it back in that same culture.
        Dim EndTime As DateTime = DateTime.Parse(xml_EndDateSelect.Value.ToString("dd/MM/yyyy ") & xml_EndTimeSelect.Text)
        Dim StartTime As DateTime = DateTime.Parse(xml_StartDateSelect.Value.ToString("dd/MM/yyyy ") & xml_StartTimeSelect.Text)
        ' The returned count is shown as the number of records found.
        Dim FoundDataSets As Integer = frm_Main.DataBase.TubemeterGetLogdataBySerialXml(Cd_Devicedata.DeviceID, StartTime, EndTime, xml_SelectExportFilePath.Text)
        xml_FoundDataSets.Text = Texts.TraceFoundDatasets & ": " & FoundDataSets.ToString
    End Sub

#End Region

    ''' <summary>
    ''' Recurses depth first so FlatComboBox controls at any nesting level get the F1 handler. The
    ''' exact type test skips subclasses.
    ''' </summary>
    Private Sub AddKeyHandles(ByVal Ctrl As Control.ControlCollection)
        For Each MyControl As Control In Ctrl
            If MyControl.GetType Is GetType(TD.SandBar.FlatComboBox) Then
                AddHandler MyControl.KeyDown, New KeyEventHandler(AddressOf frm_tubemeter_Rev1_KeyDown)
            End If
            AddKeyHandles(MyControl.Controls)
        Next
    End Sub

    Private Sub frm_tubemeter_Rev1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The first docking control that matches the active control opens its own page. Any other
        ' control opens the help file at its default topic.
        If e.KeyCode = Keys.F1 Then

            If Me.ActiveControl Is dc_tubemeter Then System.Windows.Forms.Help.ShowHelp(Me, frm_Main.HelpFile, "html\tubemeter_dc_tubemeter.htm") : Return
            If Me.ActiveControl Is dc_trace Then System.Windows.Forms.Help.ShowHelp(Me, frm_Main.HelpFile, "html\tubemeter_dc_trace.htm") : Return
            If Me.ActiveControl Is dc_Alarm Then System.Windows.Forms.Help.ShowHelp(Me, frm_Main.HelpFile, "html\tubemeter_dc_alarm.htm") : Return
            If Me.ActiveControl Is dc_Xml Then System.Windows.Forms.Help.ShowHelp(Me, frm_Main.HelpFile, "html\tubemeter_dc_xml.htm") : Return

            System.Windows.Forms.Help.ShowHelp(Me, frm_Main.HelpFile)
        End If

    End Sub

End Class
