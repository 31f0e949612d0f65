''' <summary>
''' Each test writes a pump file for the driver's stand-in in stubs/ and connects through DriverInit,
''' as a calling program does. PUMP913_PUMP is process-wide, so the tests stay in this one class and
''' run one at a time. No test takes a path that shows a message box.
''' </summary>
Public Class PribeRioTests
    ''' <summary>
    ''' Every test shares this one path, and each Connect overwrites it, so two tests running at
    ''' once would read each other's pump file.
    ''' </summary>
    Private Shared ReadOnly PumpFile As String = Path.Combine(Path.GetTempPath(), "PribeRioTests.pump")

    Private Shared Function Connect(ParamArray pump As String()) As PribeRio
        File.WriteAllLines(PumpFile, pump)
        ' The variable is set before the PribeRio is created, so that DriverInit's connection
        ' reads this file rather than a previous test's file.
        Environment.SetEnvironmentVariable("PUMP913_PUMP", PumpFile)
        Dim p As New PribeRio
        Assert.True(p.DriverInit())
        Return p
    End Function

    ''' <summary>
    ''' Waits for the next prCO2 event. Every other group of readings has come at least once before
    ''' any prCO2 after DriverInit.
    ''' </summary>
    Private Shared Sub WaitForCycle(p As PribeRio)
        ' -1 serves as a marker: a prCO2 event overwrites Control with the pump's control value.
        ' If none comes within 10 seconds, the sub returns without failing, and the asserts that
        ' follow report the stale values. A pump whose control value is itself -1 always waits out
        ' the full deadline.
        p.Control = -1
        Dim deadline = DateTime.Now.AddSeconds(10)
        Do While p.Control = -1 AndAlso DateTime.Now < deadline
            Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub DriverInit_ConnectsAtPressureModeAndMapsTheSerial()
        Dim p = Connect("PumpSerialNumber=C9876")
        Assert.NotNull(p.gDrv)
        ' The serial keeps its form after mapping: "C" becomes the model "#915", the next
        ' character "9" is dropped, and "876" gets the prefix "20", giving "20876".
        Assert.Equal("#915 20876", p.Serial)
    End Sub

    <Fact>
    Public Sub DriverDisconnect_ReleasesTheDriver()
        Dim p = Connect()
        p.DriverDisconnect()
        Assert.Null(p.gDrv)
        Assert.Null(p.gConn)
    End Sub

    <Fact>
    Public Sub PumpReady_KeepsEachGroupOfReadingsCurrent()
        ' The temperatures also show that ">" and "<" are stripped.
        Dim p = Connect("regPumpStatus=3", "regAlarm=4", "regPumpMode=15", "regHeaterValue=40",
                        "rePressure.prcold=100", "rePressure.prWarm=1000", "rePresCo2.prcold=20", "rePresCo2.prWarm=400",
                        "snFlowgewenst.rsMbar=200", "snMain.rsTemprature=>125", "snextra.rsTemprature=<-196",
                        "snPressure.rsMbar=1013.5", "snTempSetpoint.rsTemprature=20", "trTimerCurrent=00:30",
                        "trEETimerPreset=00:12", "rscTemprature=<-5", "rscFlow=50", "rscControl=1")
        WaitForCycle(p)
        Assert.Equal({3, 4, 15, 40}, {p.PumpStatus, p.AlarmVal, p.PumpingMoode, p.Heater})
        Assert.Equal(100, p.NULmbaroffet)
        ' PrePress is the warm-minus-cold pressure scaled by 0.542888: (1000 − 100) × 0.542888.
        Assert.Equal(900 * 0.542888, p.PrePress, 6)
        Assert.Equal(20 * 0.542888, p.FeedingHeightOffset, 6)
        ' FlowDesired adds the raw desired flow, 200, to PrePress plus FeedingHeightOffset. In raw
        ' units that is 900 + 20 = 920, scaled by 0.542888.
        Assert.Equal(200 + 920 * 0.542888, p.FlowDesired, 6)
        Assert.Equal({125, -196, 20}, {p.MainSensTemp, p.ExtraSensorTemp, p.TempPotm})
        Assert.Equal(1013.5, p.DewarPress)
        Assert.Equal(203.6, p.Dewarlevel, 6)
        Assert.Equal(50 + 920 * 0.542888, p.FlowPreset, 6)
        Assert.Equal({"00:30", "00:12"}, {p.FillTimeInterval, p.FillTimeTogo})
        Assert.Equal({-5, 50, 1}, {p.Temp, p.Flow, p.Control})
    End Sub

    <Fact>
    Public Sub FlowPreset_TakesThePercentageInModes13And14AndTheDesiredFlowInOthers()
        For Each mode In {13, 14, 2}
            Dim p = Connect("regPumpMode=" & mode, "rePressure.prWarm=100", "snFlowgewenst.rsMbar=200", "rscFlow=50")
            WaitForCycle(p)
            ' Only prWarm is set, so the offset is 100 × 0.542888. The expected base is 200, the
            ' desired flow, in mode 2, and 100 in modes 13 and 14.
            Assert.Equal(If(mode = 2, 200, 100) + 100 * 0.542888, p.FlowPreset, 6)
        Next
    End Sub

    <Fact>
    Public Sub Setcomport_AnswersWhetherThePumpIsOnThatPort()
        Dim p = Connect("CommPort=3")
        ' The same connection answers True only for the port written in the pump file, so 4 gives
        ' False.
        Assert.True(p.setcomport(3))
        Assert.False(p.setcomport(4))
    End Sub

    <Fact>
    Public Sub Setpoints_AreReadBackAtTheNextPrCO2()
        Dim p = Connect()
        Assert.True(p.SetTemp(-150))
        Assert.True(p.SetFlow(120))
        Assert.True(p.SetContr(2))
        WaitForCycle(p)
        Assert.Equal({-150, 120, 2}, {p.Temp, p.Flow, p.Control})
    End Sub

    <Fact>
    Public Sub SensorTemperatures_ConvertThePt100ResistanceToOneDecimal()
        Dim p = Connect("snMain.rsResistance=100.20", "snextra.rsResistance=22.90")
        Dim main, extra As Double
        Assert.True(p.getmainsensortemperature(main))
        Assert.True(p.getextrasensortemperature(extra))
        ' A Pt100 reads 100 Ω at 0 °C, so 100.20 Ω gives 0.5 °C. The low resistance 22.90 Ω gives
        ' −189.8 °C, rounded to one decimal.
        Assert.Equal(0.5, main, 6)
        Assert.Equal(-189.8, extra, 6)
    End Sub

    <Fact>
    Public Sub SensorTemperatures_Give125AtAndAboveTheTableAndMinus200AtAndBelowIt()
        ' The first pair sits exactly on the table's top and bottom entries, and the second lies
        ' beyond them. Both must clamp to 125 and −200.
        For Each ends In {("148.32", "18.49"), ("150", "10")}
            Dim p = Connect("snMain.rsResistance=" & ends.Item1, "snextra.rsResistance=" & ends.Item2)
            Dim main, extra As Double
            ' The conversion once looped forever at the top entry, so it gets a time limit.
            Assert.True(Tasks.Task.Run(Sub() p.getmainsensortemperature(main)).Wait(5000))
            p.getextrasensortemperature(extra)
            Assert.Equal({125.0, -200.0}, {main, extra})
        Next
    End Sub

    <Fact>
    Public Sub GetFunctions_ReadPressureHeaterAndStatus()
        Dim p = Connect("snPressure.rsMbar=1013", "regHeaterValue=40", "regPumpStatus=3")
        Dim pressure, heater, status As Int32
        Assert.True(p.getpressure(pressure))
        Assert.True(p.getheater(heater))
        Assert.True(p.getpumpstatus(status))
        Assert.Equal({1013, 40, 3}, {pressure, heater, status})
    End Sub

    <Fact>
    Public Sub Ser_MapsEachModelAndLeavesAnUnknownOneAsRead()
        ' Letters A to F map to #905, #910, #915, #805, #810 and #815 in reverse order, and digits
        ' 1 to 5 map to #605 to #609. "X" matches no model and is returned unchanged.
        For Each serial In {("F1234", "#815 20234"), ("E1234", "#810 20234"), ("D1234", "#805 20234"),
                            ("C1234", "#915 20234"), ("B1234", "#910 20234"), ("A1234", "#905 20234"),
                            ("11234", "#605 20234"), ("21234", "#606 20234"), ("31234", "#607 20234"),
                            ("41234", "#608 20234"), ("51234", "#609 20234"), ("X1234", "X1234")}
            ' Each serial gets a fresh connection, because the serial is read from the pump file
            ' during DriverInit.
            Dim p = Connect("PumpSerialNumber=" & serial.Item1)
            ' Serial was mapped once already, by the PressureMode event in DriverInit.
            Assert.Equal({serial.Item2, serial.Item2}, {p.Serial, p.Ser()})
        Next
    End Sub
End Class
