Imports System.IO

' The windows share one message loop and the program's Shared state: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out beside the running executable (Application.StartupPath, here the test host's folder)
''' the files the program reads: fresh databases from the schema scripts, the language icon and the
''' skin, script and firmware folders. The sample devices are copied to a new folder named by
''' MYUSB_DEVICES, so their .out files show what the program wrote. The main window's Shared
''' state is reset, so each test can start the program again.
''' </summary>
Public Module ProgramFiles
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(ProgramFiles).Assembly.CodeBase).LocalPath), "../../../../.."))

    Public Function Prepare() As String
        Dim startup As String = Application.StartupPath
        Directory.CreateDirectory(Path.Combine(startup, "database"))
        For Each name As String In {"norvoza", "norvozadata"}
            Dim target As String = Path.Combine(startup, "database", name & ".mdb")
            File.Delete(target)
            Dim sqlite As Process = Process.Start(New ProcessStartInfo("sqlite3", "-bail -init """ & Path.Combine(Root, "001_norvoza/src/database", name & ".sql") & """ """ & target & """ .quit") With {.UseShellExecute = False, .RedirectStandardInput = True})
            sqlite.WaitForExit()
        Next
        For Each folder As String In {"skin", "script", "firmwareupdates", "picture"}
            Directory.CreateDirectory(Path.Combine(startup, folder))
        Next
        File.Copy(Path.Combine(Root, "001_norvoza/src/Resources/blank.ico"), Path.Combine(startup, "picture", "acicon.ico"), True)
        Dim devices As String = Path.Combine(Path.GetTempPath(), "norvoza-devices-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(devices)
        For Each dev As String In Directory.GetFiles(Path.Combine(Root, "stubs/devices"), "*.dev")
            File.Copy(dev, Path.Combine(devices, Path.GetFileName(dev)))
        Next
        Environment.SetEnvironmentVariable("MYUSB_DEVICES", devices)
        ' A closed main window took its Shared USB control with it.
        norvoza.frm_Main.HIDControl = New MyUSB.HidControl
        norvoza.frm_Main.MdiDeleteWindowState.Clear()
        Return devices
    End Function

    ''' <summary>Runs the message loop until the condition holds or the time is up.</summary>
    Public Function PumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        While Not condition() AndAlso Date.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return condition()
    End Function
End Module
