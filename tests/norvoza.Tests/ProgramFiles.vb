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
            Sql(name, File.ReadAllText(Path.Combine(Root, "src/norvoza/database", name & ".sql")))
        Next
        For Each folder As String In {"skin", "script", "firmwareupdates", "picture"}
            Directory.CreateDirectory(Path.Combine(startup, folder))
        Next
        File.Copy(Path.Combine(Root, "src/norvoza/Resources/blank.ico"), Path.Combine(startup, "picture", "acicon.ico"), True)
        Dim devices As String = Path.Combine(Path.GetTempPath(), "norvoza-devices-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(devices)
        For Each dev As String In Directory.GetFiles(Path.Combine(Root, "stubs/devices"), "*.dev")
            File.Copy(dev, Path.Combine(devices, Path.GetFileName(dev)))
        Next
        Environment.SetEnvironmentVariable("MYUSB_DEVICES", devices)
        Restart()
        Return devices
    End Function

    ''' <summary>Resets the main window's Shared state, so the program can start again on the same files.</summary>
    Public Sub Restart()
        ' Events the network classes raise come on this thread, as under Application.Run (not on xunit's context).
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' A closed main window took its Shared USB control with it.
        norvoza.frm_Main.HIDControl = New MyUSB.HidControl
        norvoza.frm_Main.MdiDeleteWindowState.Clear()
    End Sub

    ''' <summary>Runs SQL statements with the sqlite3 command on the program's database NAME.mdb.</summary>
    Public Sub Sql(ByVal name As String, ByVal statements As String)
        Dim script As String = Path.GetTempFileName()
        File.WriteAllText(script, statements)
        Process.Start(New ProcessStartInfo("sqlite3", "-bail -init """ & script & """ """ & Path.Combine(Application.StartupPath, "database", name & ".mdb") & """ .quit") With {.UseShellExecute = False, .RedirectStandardInput = True}).WaitForExit()
        File.Delete(script)
    End Sub

    ''' <summary>Clicks a menu or bar item of the TD.SandBar stand-in, so it raises Activate as for the user.</summary>
    Public Sub Click(ByVal item As TD.SandBar.ToolbarItemBase)
        CType(GetType(TD.SandBar.ToolbarItemBase).GetField("Item", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(item), ToolStripItem).PerformClick()
    End Sub

    ''' <summary>A private control, field or WithEvents member of a window, by name.</summary>
    Public Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        ' A private member of a base class is found on that class only.
        Dim type As Type = owner.GetType()
        While type.GetProperty(name, flags) Is Nothing AndAlso type.GetField(name, flags) Is Nothing
            type = type.BaseType
        End While
        Dim p As Reflection.PropertyInfo = type.GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(type.GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>Calls a private handler of a window, as the control wired to it would.</summary>
    Public Sub Handle(ByVal owner As Object, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        owner.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(owner, {owner, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Runs an action that opens a modal dialog, closes the dialog once it is up and returns it.</summary>
    Public Function CloseDialog(ByVal opens As Action, ByVal isDialog As Func(Of Form, Boolean)) As Form
        Dim dialog As Form = Nothing
        Dim closer As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler closer.Tick, Sub()
                                    dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(isDialog)
                                    If dialog IsNot Nothing Then closer.Stop() : dialog.Close()
                                End Sub
        opens()
        closer.Dispose()
        Return dialog
    End Function

    ''' <summary>
    ''' Writes a firmware file in the .afd4 format the flash code reads: the 64 KB image encrypted
    ''' with AES-256-CBC, the IV, the key, then the image's SHA-512.
    ''' </summary>
    Public Sub WriteFirmware(ByVal image() As Byte, ByVal file As String)
        Using aes As New Security.Cryptography.RijndaelManaged With {.KeySize = 256}
            Dim data() As Byte = aes.CreateEncryptor().TransformFinalBlock(image, 0, image.Length)
            IO.File.WriteAllBytes(file, data.Concat(aes.IV).Concat(aes.Key).Concat(New Security.Cryptography.SHA512Managed().ComputeHash(image)).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' Flashes as AnswerOk does, while every write to the device from number GOOD + 1 on fails (a
    ''' folder takes the place of its .out file), and counts the writes the flash tried.
    ''' </summary>
    Public Function WritesOfAFailingFlash(ByVal win As Form, ByVal out As String, ByVal good As Integer, ByVal flash As Action) As Integer
        Dim hid As MyUSB.HidControl = Member(Of MyUSB.HidControl)(win, "Cd_HIDControl")
        Dim writes As Integer = 0
        Dim failing As MyUSB.DeviceSendEventHandler = Sub()
                                                          If writes = good Then
                                                              File.Delete(out)
                                                              Directory.CreateDirectory(out)
                                                          End If
                                                          writes += 1
                                                      End Sub
        AddHandler hid.DeviceSendBeginn, failing
        Try
            AnswerOk(flash)
        Finally
            RemoveHandler hid.DeviceSendBeginn, failing
            Directory.Delete(out)
            File.WriteAllText(out, "")
        End Try
        Return writes
    End Function

    ''' <summary>Runs the action and answers every message box it shows with OK.</summary>
    Public Sub AnswerOk(ByVal opens As Action)
        Dim answer As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler answer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                                        box.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        opens()
        answer.Dispose()
    End Sub

    ''' <summary>A control of a window, by name.</summary>
    Public Function Find(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Brings a tab forward, as clicking it does.</summary>
    Public Sub Tab(ByVal owner As Control, ByVal name As String)
        Find(Of TD.SandDock.DockControl)(owner, name).Activate()
        Application.DoEvents()
    End Sub

    Public Sub Click(ByVal owner As Control, ByVal name As String)
        Find(Of Button)(owner, name).PerformClick()
    End Sub

    ''' <summary>Types text into a box (its keys lock it, as the user's do), takes the given seconds, then presses Enter unless told not to.</summary>
    Public Sub Type(ByVal owner As Control, ByVal name As String, ByVal text As String, Optional ByVal seconds As Integer = 0, Optional ByVal enter As Boolean = True)
        Dim box As MivoTix.TextBox = Find(Of MivoTix.TextBox)(owner, name)
        Dim press = Sub(key As Char) GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyPressEventArgs(key)})
        box.Text = text
        press(text.Last())
        PumpUntil(Function() False, seconds)
        If enter Then press(ChrW(13))
    End Sub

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
