Imports System.IO
Imports norvoza

Public Class MainWindowTests
    <Fact>
    Public Sub StartsWithAWindowAndAButtonPerSampleDevice()
        ProgramFiles.Prepare()
        Dim main As New frm_Main
        main.Show()
        Try
            Assert.True(PumpUntil(Function() main.MdiChildren.Length = 4))
            Dim bar As TD.SandBar.ToolBar = main.Controls.OfType(Of TD.SandBar.ToolBar)().Single()
            Assert.Equal(4, bar.Items.Count)

            Dim records() As DataBaseAccessDeclerations.myDeviceDataStruct = Nothing
            Dim intern As New DatabaseAccess
            intern.ConnectToDatabase(Path.Combine(Application.StartupPath, "database", "norvozadata.mdb"), "")
            Assert.True(intern.GetDevicesToShow(records))
            Assert.Equal({"aquaero Revision 4", "multiswitch Revision 141", "tubemeter Revision 1", "turboplex Revision 1"},
                         records.Select(Function(r) r.ProductName).OrderBy(Function(n) n).ToArray())
            Assert.All(records, Sub(r) Assert.Equal("USB", r.DeviceConnection))
        Finally
            main.Close()
        End Try
    End Sub
End Class
