Imports System.Globalization
Module StartUp
#Region "members"
    Dim MyFormStartLogo As Form
    Dim MyMainform As Form
#End Region

#Region "Main"
    <STAThread()>
    Public Sub Main()
        Dim _Thread As Threading.Thread
        Dim CurrentCulture As Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("de-DE")
        Application.CurrentCulture = CurrentCulture
        ' Mono's Application.CurrentCulture setter leaves the thread's culture as it was.
        Threading.Thread.CurrentThread.CurrentCulture = CurrentCulture
        AddHandler Application.ThreadException, AddressOf OnThreadException

        ' The splash runs its own ShowDialog loop on this thread, so it keeps painting while
        ' frm_Main is constructed. It is built here first: two threads building forms at once
        ' crash Mono's GDI+.
        MyFormStartLogo = New frm_StartLogo
        _Thread = New Threading.Thread(AddressOf DisplayStartLogo)
        _Thread.Start()

        MyMainform = New frm_Main
        Application.Run(MyMainform)

        MyMainform.Visible = False
        Application.Exit()
    End Sub
#End Region

#Region "DisplaySTartLogo"
    Public Sub DisplayStartLogo()
        MyFormStartLogo.ShowDialog()
    End Sub
#End Region

#Region "OnThreadException"
    Public Sub OnThreadException(ByVal sender As Object, ByVal t As Threading.ThreadExceptionEventArgs)
        Dim str As String = t.Exception.ToString
        str = str & vbCrLf & vbCrLf & "Programm dennoch fortfahren?"

        ' OK returns and the program continues. Cancel closes the main form and exits.
        If MsgBox(str, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "Fehler aufgetreten") = MsgBoxResult.Cancel Then
            Try
                ' If MyMainform is still Nothing, Close throws. The exception is swallowed so Exit
                ' still runs.
                MyMainform.Close()
            Catch
            End Try
            Application.Exit()
        End If
    End Sub
#End Region
End Module
