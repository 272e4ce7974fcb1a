' Stand-in for Flight Simulator X and its managed SimConnect client, which no registry serves.
' It holds only what FSXVSPDCALC calls. The simulator is "running" while the environment variable
' FSX_SIMVARS names a file that exists; that file holds the user aircraft's simulation variables,
' one NAME=value a line. Events are queued and the user message is posted to the client's window,
' whose handler calls ReceiveMessage to raise them on the form's thread.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms

Public Enum SIMCONNECT_DATATYPE
    STRING256
    FLOAT64
End Enum

Public Enum SIMCONNECT_SIMOBJECT_TYPE
    USER
End Enum

Public Class SIMCONNECT_RECV
End Class

Public Class SIMCONNECT_RECV_OPEN
    Inherits SIMCONNECT_RECV
End Class

Public Class SIMCONNECT_RECV_EXCEPTION
    Inherits SIMCONNECT_RECV
    Public dwException As UInteger
End Class

Public Class SIMCONNECT_RECV_SIMOBJECT_DATA_BYTYPE
    Inherits SIMCONNECT_RECV
    Public dwRequestID As UInteger
    Public dwData As Object()
End Class

Public Class SimConnect

    Public Delegate Sub RecvOpenEventHandler(ByVal sender As SimConnect, ByVal data As SIMCONNECT_RECV_OPEN)
    Public Delegate Sub RecvQuitEventHandler(ByVal sender As SimConnect, ByVal data As SIMCONNECT_RECV)
    Public Delegate Sub RecvExceptionEventHandler(ByVal sender As SimConnect, ByVal data As SIMCONNECT_RECV_EXCEPTION)
    Public Delegate Sub RecvSimobjectDataBytypeEventHandler(ByVal sender As SimConnect, ByVal data As SIMCONNECT_RECV_SIMOBJECT_DATA_BYTYPE)

    Public Event OnRecvOpen As RecvOpenEventHandler
    Public Event OnRecvQuit As RecvQuitEventHandler
    Public Event OnRecvException As RecvExceptionEventHandler
    Public Event OnRecvSimobjectDataBytype As RecvSimobjectDataBytypeEventHandler

    ' SimConnect's exception code for a name it does not recognise
    Const NAME_UNRECOGNIZED As UInteger = 7

    Private ReadOnly window As IntPtr
    Private ReadOnly userMessage As Integer
    Private ReadOnly pending As New Queue(Of Action)
    ' per definition: its datums (name, type) by datum id, and the structure they fill
    Private ReadOnly datums As New Dictionary(Of [Enum], SortedList(Of UInteger, Tuple(Of String, SIMCONNECT_DATATYPE)))
    Private ReadOnly structures As New Dictionary(Of [Enum], Type)
    Private closed As Boolean

    Public Sub New(ByVal name As String, ByVal windowHandle As IntPtr, ByVal userEvent As UInteger, ByVal eventHandle As Threading.WaitHandle, ByVal configIndex As UInteger)
        If ReadVariables() Is Nothing Then
            Throw New COMException("Flight Simulator is not running")
        End If
        window = windowHandle
        userMessage = userEvent
        Post(Sub() RaiseEvent OnRecvOpen(Me, New SIMCONNECT_RECV_OPEN()))
    End Sub

    ' The user aircraft's variables by name, or Nothing when the simulator is not running
    Private Shared Function ReadVariables() As Dictionary(Of String, String)
        Dim path As String = Environment.GetEnvironmentVariable("FSX_SIMVARS")
        If Not File.Exists(path) Then Return Nothing
        Dim variables As New Dictionary(Of String, String)
        For Each line As String In File.ReadAllLines(path)
            Dim parts As String() = line.Split(New Char() {"="c}, 2)
            If parts.Length = 2 Then variables(parts(0)) = parts(1)
        Next
        Return variables
    End Function

    ' Queues an event and posts the user message to the client's window
    Private Sub Post(ByVal raise As Action)
        If closed Then Return
        pending.Enqueue(raise)
        Dim target As Control = Control.FromHandle(window)
        target.BeginInvoke(New MethodInvoker(Sub()
                                                 Dim m As Message = Message.Create(window, userMessage, IntPtr.Zero, IntPtr.Zero)
                                                 target.WindowTarget.OnMessage(m)
                                             End Sub))
    End Sub

    Public Sub ReceiveMessage()
        While pending.Count > 0
            pending.Dequeue().Invoke()
        End While
    End Sub

    Public Sub AddToDataDefinition(ByVal definition As [Enum], ByVal datumName As String, ByVal unitsName As String, ByVal datumType As SIMCONNECT_DATATYPE, ByVal epsilon As Single, ByVal datumId As UInteger)
        If Not datums.ContainsKey(definition) Then
            datums(definition) = New SortedList(Of UInteger, Tuple(Of String, SIMCONNECT_DATATYPE))
        End If
        datums(definition)(datumId) = Tuple.Create(datumName, datumType)
    End Sub

    Public Sub RegisterDataDefineStruct(Of T)(ByVal definition As [Enum])
        structures(definition) = GetType(T)
    End Sub

    ' Reads the aircraft afresh and answers with the definition's structure, filled in datum-id order
    Public Sub RequestDataOnSimObjectType(ByVal request As [Enum], ByVal definition As [Enum], ByVal radiusMeters As UInteger, ByVal objectType As SIMCONNECT_SIMOBJECT_TYPE)
        Dim variables As Dictionary(Of String, String) = ReadVariables()
        If variables Is Nothing Then
            Post(Sub() RaiseEvent OnRecvQuit(Me, New SIMCONNECT_RECV()))
            Return
        End If
        Dim buffer As New List(Of Byte)
        For Each datum As Tuple(Of String, SIMCONNECT_DATATYPE) In datums(definition).Values
            If Not variables.ContainsKey(datum.Item1) Then
                Post(Sub() RaiseEvent OnRecvException(Me, New SIMCONNECT_RECV_EXCEPTION With {.dwException = NAME_UNRECOGNIZED}))
                Return
            End If
            Dim value As String = variables(datum.Item1)
            If datum.Item2 = SIMCONNECT_DATATYPE.STRING256 Then
                Dim text(255) As Byte
                Encoding.ASCII.GetBytes(value, 0, Math.Min(value.Length, 255), text, 0)
                buffer.AddRange(text)
            Else
                buffer.AddRange(BitConverter.GetBytes(Double.Parse(value, CultureInfo.InvariantCulture)))
            End If
        Next
        Dim pinned As GCHandle = GCHandle.Alloc(buffer.ToArray(), GCHandleType.Pinned)
        Dim data As Object = Marshal.PtrToStructure(pinned.AddrOfPinnedObject(), structures(definition))
        pinned.Free()
        Post(Sub() RaiseEvent OnRecvSimobjectDataBytype(Me, New SIMCONNECT_RECV_SIMOBJECT_DATA_BYTYPE With {.dwRequestID = Convert.ToUInt32(request), .dwData = New Object() {data}}))
    End Sub

    Public Sub Dispose()
        closed = True
        pending.Clear()
    End Sub
End Class
