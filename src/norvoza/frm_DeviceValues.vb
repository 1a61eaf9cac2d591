''' <summary>
''' Device window that shows a report as a column of captioned values. It binds its USB device by
''' DeviceConnectionString through its own HidControl and reads it every DeviceReadTimer seconds;
''' the window of each product gives its captions and the values of a report.
''' </summary>
Public MustInherit Class frm_DeviceValues
    Inherits System.Windows.Forms.Form

    Public WindowArrayId As Integer
    Private Cd_WindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct
    Private Cd_Devicedata As DataBaseAccessDeclerations.myDeviceDataStruct
    Private Cd_HIDDeviceIndex As Integer
    Private Cd_HIDConnected As Boolean
    Private WithEvents Cd_HIDControl As MyUSB.HidControl = New MyUSB.HidControl
    Private WithEvents ReadTimer As New System.Windows.Forms.Timer
    Private ValueLabels() As Label
    Private Captions() As String
    Private ProductId As MyUSB.ACPID

    Public Event FlashenBeendet(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The device of the given product, one row for each caption.
    ''' </summary>
    Protected Sub New(ByVal ProductId As MyUSB.ACPID, ByVal Captions() As String)
        MyBase.New()
        Me.ProductId = ProductId
        Me.Captions = Captions
    End Sub

    Public Property DeviceData() As DataBaseAccessDeclerations.myDeviceDataStruct
        Get
            Return Cd_Devicedata
        End Get
        Set(ByVal Value As DataBaseAccessDeclerations.myDeviceDataStruct)
            Cd_Devicedata = Value
        End Set
    End Property

    Public Property WindowParameter() As DataBaseAccessDeclerations.myWindowParameterStruct
        Get
            Return Cd_WindowParameter
        End Get
        Set(ByVal Value As DataBaseAccessDeclerations.myWindowParameterStruct)
            Cd_WindowParameter = Value
        End Set
    End Property

    Private Sub frm_DeviceValues_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = Cd_Devicedata.DeviceName
        ReDim ValueLabels(Captions.Length - 1)
        For i As Integer = 0 To Captions.Length - 1
            Dim Caption As New Label
            Caption.SetBounds(8, 8 + i * 20, 160, 18)
            Caption.Text = Captions(i)
            ValueLabels(i) = New Label
            ValueLabels(i).SetBounds(176, 8 + i * 20, 240, 18)
            Controls.Add(Caption)
            Controls.Add(ValueLabels(i))
        Next

        Controls.Add(Cd_HIDControl)
        Cd_HIDControl.PIDArray.Add(ProductId)
        Cd_HIDControl.USBInit()
        ' As in the tubemeter window the last device with the stored path is used.
        For i As Integer = 0 To Cd_HIDControl.DeviceArray.Count - 1
            If Cd_HIDControl.DeviceArray.Item(i).DevicePathName = Cd_Devicedata.DeviceConnectionString Then
                Cd_HIDDeviceIndex = i
                Cd_HIDConnected = True
            End If
        Next
        If Cd_HIDConnected Then
            Cd_HIDControl.SetHIDInputBuffer(Cd_HIDDeviceIndex, 0)
            Cd_HIDControl.ClearHIDInputBuffer(Cd_HIDDeviceIndex)
        End If

        ReadTimer.Interval = Cd_Devicedata.DeviceReadTimer * 1000
        ReadTimer.Enabled = True
    End Sub

    Private Sub frm_DeviceValues_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        frm_Main.DataBaseIntern.SetWindowParameter(Cd_WindowParameter, Me)
        frm_Main.MdiDeleteWindowState(WindowArrayId) = Nothing
        ReadTimer.Enabled = False
        Cd_HIDControl.USBShutdown()
    End Sub

    Private Sub ReadTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadTimer.Tick
        ReadTimer.Interval = Cd_Devicedata.DeviceReadTimer * 1000
        If Cd_HIDConnected Then Cd_HIDControl.ReadFromDevice(Cd_HIDDeviceIndex)
    End Sub

    ''' <summary>
    ''' A failed read leaves the labels showing the previous values.
    ''' </summary>
    Private Sub Cd_HIDControl_myDeviceDataReceived(ByVal Index As Integer, ByVal ReadBuffer As String, ByVal Success As Boolean) Handles Cd_HIDControl.myDeviceDataReceived
        If Success = False Then Exit Sub
        Cd_HIDControl.ClearHIDInputBuffer(Cd_HIDDeviceIndex)
        ShowReport(ReadBuffer)
    End Sub

    ''' <summary>
    ''' Shows the values of a report with ShowValues, one for each caption.
    ''' </summary>
    Protected MustOverride Sub ShowReport(ByVal ReadBuffer As String)

    Protected Sub ShowValues(ByVal ParamArray Values() As Object)
        For i As Integer = 0 To Values.Length - 1
            ValueLabels(i).Text = CStr(Values(i))
        Next
    End Sub

End Class
