' Drives the real form with the SimConnect stand-in in stubs/, which reads the user aircraft from
' the file that FSX_SIMVARS names.
Public Class MainTests
    Implements IDisposable

    Private ReadOnly simvars As String = IO.Path.GetTempFileName()
    Private ReadOnly form As New Main()

    Public Sub New()
        Environment.SetEnvironmentVariable("FSX_SIMVARS", simvars)
        Aircraft("ATC MODEL=B738", "TOTAL WEIGHT=150000", "MAX GROSS WEIGHT=174200")
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        IO.File.Delete(simvars)
    End Sub

    ''' <summary>
    ''' Rewrites the whole file, so any name left out here is gone for the next connect or request,
    ''' which each read the file afresh.
    ''' </summary>
    Private Sub Aircraft(ByVal ParamArray variables As String())
        IO.File.WriteAllLines(simvars, variables)
    End Sub

    Private Function Find(ByVal name As String) As Control
        ' The search covers nested controls too, and index 0 throws if no control has that name.
        Return form.Controls.Find(name, True)(0)
    End Function

    ' Clicks a button, then handles the posted messages until the log shows the expected entry
    Private Sub ClickAndWait(ByVal button As String, ByVal expected As String)
        CType(Find(button), Button).PerformClick()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(5)
        While Not Find("RichResponses").Text.Contains(expected) AndAlso DateTime.Now < deadline
            Application.DoEvents()
        End While
        Assert.Contains(expected, Find("RichResponses").Text)
    End Sub

    Private Sub AssertButtons(ByVal connect As Boolean, ByVal request As Boolean, ByVal disconnect As Boolean)
        ' Expected and actual states are compared in the order connect, request, disconnect.
        Assert.Equal({connect, request, disconnect}, {Find("ButtonConnect").Enabled, Find("ButtonRequest").Enabled, Find("ButtonDisconnect").Enabled})
    End Sub

    <Fact>
    Public Sub ConnectOpensTheLink()
        ClickAndWait("ButtonConnect", "Connected to FSX")
        AssertButtons(False, True, True)
    End Sub

    <Fact>
    Public Sub ConnectFailsWhileTheSimulatorIsNotRunning()
        IO.File.Delete(simvars)
        ClickAndWait("ButtonConnect", "Failed to connect")
        AssertButtons(True, False, False)
    End Sub

    <Fact>
    Public Sub DisconnectClosesTheLink()
        ClickAndWait("ButtonConnect", "Connected to FSX")
        ClickAndWait("ButtonDisconnect", "Connection closed")
        AssertButtons(True, False, False)
    End Sub

    <Fact>
    Public Sub SimulatorExitClosesTheLink()
        ClickAndWait("ButtonConnect", "Connected to FSX")
        ' Deleting the file after connecting makes the next request answer with a quit event
        ' instead of data.
        IO.File.Delete(simvars)
        ClickAndWait("ButtonRequest", "FSX has exited")
        Assert.Contains("Connection closed", Find("RichResponses").Text)
        AssertButtons(True, False, False)
    End Sub

    <Fact>
    Public Sub MissingDatumIsReportedAsAnException()
        ClickAndWait("ButtonConnect", "Connected to FSX")
        Aircraft("ATC MODEL=B738", "TOTAL WEIGHT=150000")
        ClickAndWait("ButtonRequest", "Exception received: 7")
    End Sub

    <Fact>
    Public Sub ClosingTheWindowClosesTheLink()
        ClickAndWait("ButtonConnect", "Connected to FSX")
        Dim log As String = ""
        ' The log is read inside FormClosed, while the control still exists.
        AddHandler form.FormClosed, Sub() log = Find("RichResponses").Text
        form.Close()
        Assert.Contains("Connection closed", log)
    End Sub

    <Fact>
    Public Sub CalculateShowsTheSpeedsOfEachSupportedType()
        ClickAndWait("ButtonConnect", "Connected to FSX")
        ' Each row gives model, total weight, max gross weight, then the expected V1, Vr, V2,
        ' Vref, flap setting and shown type; for example, B738 at 150000 of 174200 expects 143,
        ' 146, 150, 149 and flaps 5.
        For Each row As String() In {
                New String() {"B744", "700000", "875000", "143", "154", "161", "158", "20"},
                New String() {"B738", "150000", "174200", "143", "146", "150", "149", "5"},
                New String() {"CRJ700", "60000", "75000", "131", "135", "141", "130", "8"},
                New String() {"B350", "12000", "15000", "88", "92", "99", "93", "APPR"}}
            Aircraft("ATC MODEL=" + row(0), "TOTAL WEIGHT=" + row(1), "MAX GROSS WEIGHT=" + row(2))
            ClickAndWait("ButtonRequest", row(0) + " calculated")
            Assert.Equal({row(3), row(4), row(5), row(6), row(7), row(0)},
                         {Find("V1").Text, Find("Vr").Text, Find("V2").Text, Find("Vref").Text, Find("Fset").Text, Find("Atype").Text})
        Next
    End Sub

    <Fact>
    Public Sub UnsupportedAircraftClearsTheResults()
        ClickAndWait("ButtonConnect", "Connected to FSX")
        ' This first request uses the constructor's B738 file, so the boxes hold values before the
        ' unsupported model is tried.
        ClickAndWait("ButtonRequest", "B738 calculated")
        Aircraft("ATC MODEL=C172", "TOTAL WEIGHT=2000", "MAX GROSS WEIGHT=2550")
        ClickAndWait("ButtonRequest", "Aircraft not supported: C172")
        ' Each box, filled by the earlier B738 request, must now be empty.
        For Each box As String In {"V1", "Vr", "V2", "Vref", "Fset", "Atype"}
            Assert.Equal("", Find(box).Text)
        Next
    End Sub
End Class
