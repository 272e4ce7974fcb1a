Imports Microsoft.FlightSimulator.SimConnect
Imports System.Runtime.InteropServices

Public Class Main

    Enum DataRequests
        Request_1 = 1
    End Enum

    Enum StructDefinitions
        Struct1 = 1
    End Enum

    'User-defined win32 event
    Const WM_USER_SIMCONNECT As Integer = &H402

    ' this is the main SimConnect object
    Dim fsx_simconnect As SimConnect

    ' this is a structure to request aircraft data from FSX
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi, Pack:=1)> Structure Struct1
        ' this is how you declare a fixed size string
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256)> Public model As String
        ''' <summary>
        ''' FLOAT64 maps to Double. With Pack:=1 the 256-char string is followed directly by the two
        ''' doubles.
        ''' </summary>
        Public gw As Double
        Public mgw As Double

    End Structure


    ' Simconnect client will send a win32 message when there is 
    ' a packet to process. ReceiveMessage must be called to
    ' trigger the events. This model keeps simconnect processing on the main thread.

    Private line
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'Initialise variables
        fsx_simconnect = Nothing
        line = 0
        SetButtons(True, False, False)

    End Sub


    ''' <summary>
    ''' Request and Disconnect should be enabled only while fsx_simconnect is set.
    ''' </summary>
    Private Sub SetButtons(ByVal bConnect As Boolean, ByVal bRequest As Boolean, ByVal bDisconnect As Boolean)
        ButtonConnect.Enabled = bConnect
        ButtonRequest.Enabled = bRequest
        ButtonDisconnect.Enabled = bDisconnect
    End Sub

    Private Sub ButtonConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConnect.Click
        If (fsx_simconnect Is Nothing) Then
            Try
                ' the constructor is similar to SimConnect_Open in the native API
                fsx_simconnect = New SimConnect(" VB Managed Data Request", Me.Handle(), WM_USER_SIMCONNECT, Nothing, 0)

                ' listen to connect and quit msgs
                initDataRequest()

                ' The link is confirmed only when OnRecvOpen fires.
                DisplayText("Connection request sent ...")
                SetButtons(False, True, True)

            Catch ex As Exception
                ' A failed constructor leaves fsx_simconnect as Nothing, so a retry takes the
                ' first branch.
                DisplayText("Failed to connect")
            End Try
        Else
            ' Reached when a SimConnect object still exists, such as when initDataRequest threw
            ' after the constructor succeeded. Closing it lets the next click start a fresh
            ' connection.
            DisplayText("Error - try again")
            closeConnection()
        End If

    End Sub

    Private Sub initDataRequest()

        ' listen to connect and quit msgs
        AddHandler fsx_simconnect.OnRecvOpen, New SimConnect.RecvOpenEventHandler(AddressOf fsx_simconnect_OnRecvOpen)
        AddHandler fsx_simconnect.OnRecvQuit, New SimConnect.RecvQuitEventHandler(AddressOf fsx_simconnect_OnRecvQuit)

        ' listen to exceptions
        AddHandler fsx_simconnect.OnRecvException, New SimConnect.RecvExceptionEventHandler(AddressOf fsx_simconnect_OnRecvException)

        ' define a data structure
        fsx_simconnect.AddToDataDefinition(StructDefinitions.Struct1, "ATC MODEL", "", SIMCONNECT_DATATYPE.STRING256, 0.0F, 0)
        ' The datum index and the order of these calls must match the field order of Struct1
        ' (model, gw, mgw), or the marshalled fields get the wrong values.
        fsx_simconnect.AddToDataDefinition(StructDefinitions.Struct1, "TOTAL WEIGHT", "", SIMCONNECT_DATATYPE.FLOAT64, 0.0F, 1)
        fsx_simconnect.AddToDataDefinition(StructDefinitions.Struct1, "MAX GROSS WEIGHT", "", SIMCONNECT_DATATYPE.FLOAT64, 0.0F, 2)
        ' IMPORTANT: register it with the simconnect managed wrapper marshaller
        ' if you skip this step, you will only receive a uint in the .dwData field.
        fsx_simconnect.RegisterDataDefineStruct(Of Struct1)(StructDefinitions.Struct1)

        ' catch a simobject data request
        AddHandler fsx_simconnect.OnRecvSimobjectDataBytype, New SimConnect.RecvSimobjectDataBytypeEventHandler(AddressOf fsx_simconnect_OnRecvSimobjectDataBytype)
    End Sub

    Private Sub fsx_simconnect_OnRecvOpen(ByVal sender As SimConnect, ByVal data As SIMCONNECT_RECV_OPEN)
        DisplayText("Connected to FSX")
    End Sub

    ' The case where the user closes FSX
    Private Sub fsx_simconnect_OnRecvQuit(ByVal sender As SimConnect, ByVal data As SIMCONNECT_RECV)
        DisplayText("FSX has exited")
        closeConnection()
        SetButtons(True, False, False)
    End Sub

    Private Sub fsx_simconnect_OnRecvException(ByVal sender As SimConnect, ByVal data As SIMCONNECT_RECV_EXCEPTION)
        DisplayText("Exception received: " + data.dwException.ToString)
    End Sub

    ' The reply to Calculate: each type's speeds at max gross weight, scaled with the square root
    ' of the weight ratio
    Private Sub fsx_simconnect_OnRecvSimobjectDataBytype(ByVal sender As SimConnect, ByVal data As SIMCONNECT_RECV_SIMOBJECT_DATA_BYTYPE)
        If data.dwRequestID = DataRequests.Request_1 Then
            Dim s1 As Struct1 = data.dwData(0)
            Dim flaps As String
            Dim speeds As Double()
            Select Case s1.model
                Case "B744"
                    flaps = "20" : speeds = New Double() {160, 172, 180, 177}
                Case "B738"
                    flaps = "5" : speeds = New Double() {154, 157, 162, 161}
                Case "CRJ700"
                    flaps = "8" : speeds = New Double() {146, 151, 158, 145}
                Case "B350"
                    flaps = "APPR" : speeds = New Double() {98, 103, 111, 104}
                Case Else
                    DisplayText("Aircraft not supported: " + s1.model)
                    For Each box As Control In Resultg.Controls
                        If TypeOf box Is TextBox Then box.Text = ""
                    Next
                    Exit Sub
            End Select
            Dim factor As Double = Math.Sqrt(s1.gw / s1.mgw)
            Atype.Text = s1.model
            Fset.Text = flaps
            V1.Text = Math.Round(speeds(0) * factor).ToString
            Vr.Text = Math.Round(speeds(1) * factor).ToString
            V2.Text = Math.Round(speeds(2) * factor).ToString
            Vref.Text = Math.Round(speeds(3) * factor).ToString
            DisplayText("V-speeds for " + s1.model + " calculated")
        End If
    End Sub

    ' Exit gracefully 
    Private Sub Main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        closeConnection()
    End Sub

    Private Sub closeConnection()
        If Not fsx_simconnect Is Nothing Then
            ' Dispose serves the same purpose as SimConnect_Close()
            fsx_simconnect.Dispose()
            ' closeConnection can be called more than once, from quit, disconnect and form close,
            ' because it only acts while a connection exists.
            fsx_simconnect = Nothing
            DisplayText("Connection closed")
        End If

    End Sub

    Private Sub ButtonDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisconnect.Click
        closeConnection()

        SetButtons(True, False, False)
    End Sub

    Private Sub ButtonRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRequest.Click
        ' This button is enabled only while connected. A radius of 0 with USER returns just the
        ' user aircraft, and the reply arrives later through OnRecvSimobjectDataBytype.
        fsx_simconnect.RequestDataOnSimObjectType(DataRequests.Request_1, StructDefinitions.Struct1, 0, SIMCONNECT_SIMOBJECT_TYPE.USER)
        DisplayText("Data request sent ...")
    End Sub

    Private Sub DisplayText(ByVal text As String)
        ' New entries are prepended, so the log reads newest first, numbered from 0.
        RichResponses.Text = line.ToString + ": " + text + System.Environment.NewLine + RichResponses.Text
        line += 1
    End Sub

    ''' <summary>
    ''' SimConnect posts WM_USER_SIMCONNECT to this form's handle; ReceiveMessage then raises the
    ''' handlers on the UI thread. The null check drops messages that arrive after closeConnection,
    ''' and every other message goes to the base handler.
    ''' </summary>
    Protected Overrides Sub DefWndProc(ByRef m As Message)
        If m.Msg = WM_USER_SIMCONNECT Then
            If Not fsx_simconnect Is Nothing Then
                fsx_simconnect.ReceiveMessage()
            End If
        Else
            MyBase.DefWndProc(m)
        End If
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("mailto:author@vspeed.example")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("www.flightsim-forum.example")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("www.sim-carrier.example")
    End Sub
End Class
