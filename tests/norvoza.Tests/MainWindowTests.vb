Imports System.IO
Imports norvoza

''' <summary>
''' Drives the main window through its toolbar, menus and tray entries against the four sample
''' devices, calling handlers directly where no window manager is present.
''' </summary>
Public Class MainWindowTests
    ''' <summary>Starts the program's main window and waits for its four sample device windows.</summary>
    Friend Shared Function Start() As frm_Main
        ' The device windows appear only after Show, so messages are pumped until all four MDI
        ' children exist.
        Dim main As New frm_Main
        main.Show()
        Assert.True(PumpUntil(Function() main.MdiChildren.Length = 4))
        Return main
    End Function

    ''' <summary>
    ''' The shared database instance fills the list by reference with the device records shown in
    ''' the main window.
    ''' </summary>
    Private Shared Function Records() As DataBaseAccessDeclerations.myDeviceDataStruct()
        Dim list() As DataBaseAccessDeclerations.myDeviceDataStruct = Nothing
        frm_Main.DataBaseIntern.GetDevicesToShow(list)
        Return list
    End Function

    <Fact>
    Public Sub StartsWithAWindowAndAButtonPerSampleDeviceShowingItsValues()
        ProgramFiles.Prepare()
        Dim main As frm_Main = Start()
        Try
            Dim bar As TD.SandBar.ToolBar = main.Controls.OfType(Of TD.SandBar.ToolBar)().Single()
            Assert.Equal(4, bar.Items.Count)
            ' The names are sorted because the order of the records is not part of the check.
            Assert.Equal({"aquaero Revision 4", "multiswitch Revision 141", "tubemeter Revision 1", "turboplex Revision 1"},
                         Records().Select(Function(r) r.ProductName).OrderBy(Function(n) n).ToArray())
            Assert.All(Records(), Sub(r) Assert.Equal("USB", r.DeviceConnection))
            ' The aquaero and turboplex windows show their device's serial number among the values read.
            Assert.True(PumpUntil(Function() main.MdiChildren.OfType(Of frm_aquaero_Rev4).Single().Controls.OfType(Of Label).Any(Function(l) l.Text = "2345")))
            ' "3003" is the sample turboplex's serial. Its report holds it as 0B BB, which is 3003
            ' in hex.
            Assert.True(PumpUntil(Function() main.MdiChildren.OfType(Of frm_turboplex_Rev1).Single().Controls.OfType(Of Label).Any(Function(l) l.Text = "3003")))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StartCompactsTheUserDatabase()
        ProgramFiles.Prepare()
        Dim db As String = Path.Combine(Application.StartupPath, "database", "norvoza.mdb")
        ' This adds a blob of about 2 MB and drops it again, leaving free space in the file. Start
        ' must then compact the file below a tenth of its padded size.
        Sql("norvoza", "CREATE TABLE pad (x); INSERT INTO pad VALUES (zeroblob(2000000)); DROP TABLE pad;")
        Dim before As Long = New FileInfo(db).Length
        Dim main As frm_Main = Start()
        Try
            Assert.True(New FileInfo(db).Length * 10 < before)
            ' Compaction leaves no tmp.mdb behind in the startup folder.
            Assert.False(File.Exists(Path.Combine(Application.StartupPath, "tmp.mdb")))
            Assert.Equal("&Datei", Member(Of TD.SandBar.MenuBarItem)(main, "mnu_file").Text)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LanguageMenuTranslatesTheMainWindowAndOpenDeviceWindows()
        ProgramFiles.Prepare()
        Dim main As frm_Main = Start()
        Try
            ' The group box is kept from before the switch because translating open device windows
            ' can lag, hence the two-second PumpUntil.
            Dim about As Control = Find(Of Control)(main.MdiChildren.OfType(Of frm_tubemeter_Rev1).Single(), "tubemeter_GroupAbout")
            Assert.Equal("tubmeter Informationen", about.Text)
            ' Item 1 of the language menu switches to English. The main window's texts change at
            ' once.
            Click(Member(Of TD.SandBar.MenuBarItem)(main, "mnu_Language").Items(1))
            Assert.Equal("&File", Member(Of TD.SandBar.MenuBarItem)(main, "mnu_file").Text)
            Assert.Equal("Show norvoza", main.mnu_TrayShow.Text)
            Assert.True(PumpUntil(Function() about.Text = "tubemeter information", 2))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FindUsbDevicesRebuildsTheWindowsAndAPluggedDeviceGetsItsOwnRecord()
        Dim devices As String = ProgramFiles.Prepare()
        Dim main As frm_Main = Start()
        Try
            Dim before() As Form = main.MdiChildren
            ' The rescan disposes every existing device window.
            Click(Member(Of TD.SandBar.MenuButtonItem)(main, "mnu_FindUsbDevice"))
            Assert.All(before, Sub(f) Assert.True(f.IsDisposed))
            ' Built anew where the closed ones were.
            Assert.Equal(before.Select(Function(f) f.Text & f.Bounds.ToString()).OrderBy(Function(t) t),
                         main.MdiChildren.Select(Function(f) f.Text & f.Bounds.ToString()).OrderBy(Function(t) t))

            ' The turboplex is shared; a second turboplex plugged in after it is not.
            Dim pump As DataBaseAccessDeclerations.myDeviceDataStruct = Records().Single(Function(r) r.DeviceSerial = "3003")
            ' The first turboplex is marked shared as "pump" so that the test can check that a
            ' second turboplex does not take over these settings.
            pump.NetworkAccess = True
            pump.NetworkAccessName = "pump"
            frm_Main.DataBaseIntern.UpdateDeviceInformation(pump)
            ' Changing 0B BB to 0B BC gives serial 3004. The new .dev file is picked up without a
            ' click, so the test waits for its record.
            File.WriteAllText(Path.Combine(devices, "turboplex2.dev"), File.ReadAllText(Path.Combine(devices, "turboplex.dev")).Replace("0B BB", "0B BC"))
            Assert.True(PumpUntil(Function() Records().Any(Function(r) r.DeviceSerial = "3004")))
            Dim plugged As DataBaseAccessDeclerations.myDeviceDataStruct = Records().Single(Function(r) r.DeviceSerial = "3004")
            ' A plugged device's connection string is the path of its device file.
            Assert.Equal({"USB", Path.Combine(devices, "turboplex2.dev")}, {plugged.DeviceConnection, plugged.DeviceConnectionString})
            Assert.False(plugged.NetworkAccess)
            Assert.Equal("", plugged.NetworkAccessName)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WindowBarButtonReopensAClosedWindowWiredForRescanAndFocusesAnOpenOne()
        ProgramFiles.Prepare()
        Dim main As frm_Main = Start()
        Try
            Dim bar As TD.SandBar.ToolBar = main.Controls.OfType(Of TD.SandBar.ToolBar)().Single()
            Dim windows() As Form = main.MdiChildren
            For i As Integer = 0 To 3
                ' The window is matched by the first word of the button text, for example
                ' "turboplex" from "turboplex Revision 1".
                Dim closed As Form = windows.Single(Function(f) f.Text.StartsWith(bar.Items(i).Text.Split(" "c)(0)))
                closed.Close()
                Click(bar.Items(i))
                Dim reopened As Form = main.MdiChildren.Single(Function(f) f.GetType() Is closed.GetType())
                Assert.NotSame(closed, reopened)
                Assert.NotNull(Member(Of [Delegate])(reopened, "FlashenBeendetEvent"))
            Next
            ' A flash finished in a reopened window runs the rescan, which builds every window anew.
            Dim last As Form = main.MdiChildren.Last()
            ' Invoking the event's delegate directly stands for a finished flash. The rescan it
            ' triggers disposes the window.
            Member(Of [Delegate])(last, "FlashenBeendetEvent").DynamicInvoke(last, EventArgs.Empty)
            Assert.True(last.IsDisposed)

            Dim covered As Form = main.MdiChildren.First()
            ' The window's index in MdiChildren is used as the button index. Clicking the button
            ' of an open window activates it rather than opening another.
            Click(bar.Items(Array.IndexOf(main.MdiChildren, covered)))
            Assert.Same(covered, main.ActiveMdiChild)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub QuitSavesWindowPlacementAndLanguageForTheNextStart()
        ProgramFiles.Prepare()
        Dim main As frm_Main = Start()
        ' Pumping for one second with a condition that is never true only lets startup finish.
        PumpUntil(Function() False, 1)
        main.Bounds = New Drawing.Rectangle(30, 40, 800, 600)
        Click(Member(Of TD.SandBar.MenuBarItem)(main, "mnu_Language").Items(1))
        Click(Member(Of TD.SandBar.MenuButtonItem)(main, "mnu_Close"))
        Assert.True(main.IsDisposed)

        ProgramFiles.Restart()
        main = Start()
        Try
            Assert.Equal(New Drawing.Rectangle(30, 40, 800, 600), main.Bounds)
            Assert.Equal("&File", Member(Of TD.SandBar.MenuBarItem)(main, "mnu_file").Text)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TrayEntriesHideShowAndCloseTheProgram()
        ProgramFiles.Prepare()
        Dim main As frm_Main = Start()
        PumpUntil(Function() False, 1)
        ' Xvfb has no window manager to minimize a window, so only the hiding and showing are seen here.
        Handle(main, "TrayIcon_DoubleClick")
        Assert.False(main.Visible)
        main.mnu_TrayShow.PerformClick()
        ' Showing from the tray sets the window state to Normal and makes the window visible
        ' again.
        Assert.Equal({FormWindowState.Normal, True}, {main.WindowState, main.Visible})

        ' A mouse move sets the tray tooltip to the program name followed by its version.
        Handle(main, "TrayIcon_MouseMove", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
        Assert.Equal("norvoza " & Application.ProductVersion, main.TrayIcon.Text)
        ' Mnemonic ampersands are trimmed before the comparison. The tray menu is still in German.
        Assert.Equal({"norvoza Beenden", "norvoza Anzeigen", "norvoza Hilfe", "USB Geräte suchen", "Netzwerkgeräte suchen"},
                     main.TrayMenue.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text.TrimStart("&"c)).ToArray())
        main.mnu_TrayClose.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpRunsTheHelpViewerAndAboutShowsTheProgramsName()
        ProgramFiles.Prepare()
        Dim shown As String = Path.GetTempFileName()
        Dim viewer As String = Path.GetTempFileName()
        ' The script runs the stub viewer with its arguments and writes the output to the file
        ' "shown". The environment variable set next names this script as the help viewer.
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & """" & Path.Combine(Root, "stubs/helpviewer.sh") & """ ""$@"" > """ & shown & """" & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Dim main As frm_Main = Start()
        Try
            Click(Member(Of TD.SandBar.MenuButtonItem)(main, "mnu_HelpNorvoza"))
            Assert.True(PumpUntil(Function() File.ReadAllText(shown).Length > 0, 5))
            ' The viewer received the path of the .chm file in the help folder under the startup
            ' path.
            Assert.Equal("help viewer: " & Path.Combine(Application.StartupPath, "help", "norvozahelp.chm"), File.ReadAllText(shown).Trim())

            ' CloseDialog clicks About and hands back the dialog that the predicate matches.
            Dim about As frm_About = CloseDialog(Sub() Click(Member(Of TD.SandBar.MenuButtonItem)(main, "mnu_AboutNorvoza")), Function(f) TypeOf f Is frm_About)
            Assert.Equal({"norvoza", "© 2004 by Example Software"}, {about.LabelProduct.Text, about.LabelCopyright.Text})
        Finally
            main.Close()
        End Try
    End Sub
End Class
