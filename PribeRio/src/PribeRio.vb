' Wraps a Pump913drv pump driver: it connects, waits for the driver's PumpReady events, caches the
' values each event reports in public fields, and offers setters and direct reads against the
' driver. Control runs two ways: callers invoke DriverInit, the Set and get functions and
' DriverDisconnect, while the driver raises gDrv_PumpReady. gDrv_PumpReady is the only place that
' turns driveractive on, and it completes a requested disconnect through DriverDC. The flags
' driveractive and driverDCmarked and the counter n are shared by both paths. DriverInit must run
' first, to build the connector and the Pt100 resistance table, before any other call.
' Temperatures read as resistance are converted by a binary search and linear interpolation over
' that table.
Imports Pump913drv

Public Class PribeRio
    'now public
    Public gConn As Pump913drv.Connector
    ''' <summary>
    ''' WithEvents binds gDrv to gDrv_PumpReady, so assigning it in DriverInit attaches the handler
    ''' and setting it to Nothing in DriverDC detaches it.
    ''' </summary>
    Public WithEvents gDrv As Pump913drv.PumpMonitor

    'private
    Private StartupDelay As Int32
    ''' <summary>
    ''' Set True only by gDrv_PumpReady once the serial number has been read, and cleared by
    ''' DriverDC; DriverInit and DriverDisconnect poll it, and the get functions return it as their
    ''' Boolean result.
    ''' </summary>
    Private driveractive As Boolean
    ''' <summary>
    ''' Set by DriverDisconnect; while True, each PumpReady event only counts DCdelay and reads
    ''' nothing from the pump.
    ''' </summary>
    Private driverDCmarked As Boolean = False
    ''' <summary>
    ''' Counts PumpReady events after a disconnect request; the third such event calls DriverDC.
    ''' </summary>
    Private DCdelay As Int32 = 0
    Private strtemp As String
    ''' <summary>
    ''' Poll counter shared by DriverInit (gives up at 100) and DriverDisconnect (forces DriverDC
    ''' after 150); each resets it before its loop.
    ''' </summary>
    Private n As Int32 = 0
    ''' <summary>
    ''' Resistance table for indexes 0 to 326, filled by Define_Pt100_temp; AnaToTemp treats index i
    ''' as i - 200 degrees, so index 200 holds 100.0 and reads as 0.
    ''' </summary>
    Private mPTRes(327) As Double

    ''' <summary>
    ''' Returned by AnaToTemp when the resistance is below mPTRes(0); it equals 0 - 200, the
    ''' temperature of index 0.
    ''' </summary>
    Const PTRANGEMIN As Integer = -200
    ''' <summary>
    ''' Returned by AnaToTemp when the resistance is above mPTRes(325); it equals 325 - 200.
    ''' </summary>
    Const PTRANGEMAX As Integer = 125
    ''' <summary>
    ''' Equals mPTRes(200), the table entry that AnaToTemp maps to 0 degrees.
    ''' </summary>
    Const PTRESNULL As Integer = 100

    '******************************>
    ' Part 1. Pump status
    '******************************<

    'public
    Public PumpingMoode As Int32
    ''' <summary>
    ''' These status fields are caches written only by gDrv_PumpReady; each keeps its last value
    ''' until its command arrives again, and reads before that give 0 or Nothing.
    ''' </summary>
    Public MainSensTemp As Int32
    Public ExtraSensorTemp As Int32
    Public Heater As Int32
    Public PumpStatus As Int32
    Public TempPotm As Int32
    Public AlarmVal As Int32
    Public DewarPress As Double
    Public FlowPreset As Double
    Public FlowDesired As Double
    Public PrePress As Double
    Public FeedingHeightOffset As Double
    Public FillTimeInterval As String
    Public FillTimeTogo As String
    ''' <summary>
    ''' Cold pressure preset stored by the PrePress event; the later prMbar event reuses this stored
    ''' value when computing Dewarlevel.
    ''' </summary>
    Public NULmbaroffet As Int32
    Public Dewarlevel As Double
    ''' <summary>
    ''' Holds the driver's serial number rewritten with a prefix chosen by its first character; both
    ''' gDrv_PumpReady and Ser write it.
    ''' </summary>
    Public Serial As String
    Public model As String

    '******************************>
    ' Part 2. RS232 part
    '******************************<
    Public Temp As Int32
    ''' <summary>
    ''' Temp, Flow and Control are read back from the pump's RS232 settings on each prCO2 event,
    ''' both before and after the driver becomes active.
    ''' </summary>
    Public Flow As Int32
    Public Control As Int32

    '******************************>
    ' Part 3. Driverinit
    '******************************<

    Public Function DriverInit() As Boolean
        ' Resetting the flags and the counter lets a repeated DriverInit start from a clean state.
        driverDCmarked = False
        driveractive = False
        n = 0
        gConn = New Pump913drv.Connector
        ' Assigning gDrv here attaches gDrv_PumpReady to the new PumpMonitor.
        gDrv = gConn.PumpMonitor
        ' The table must be filled before any PumpReady event or get call reaches AnaToTemp.
        Define_Pt100_temp()

        ' Blocks the caller for up to 100 polls of 100 ms (about 10 s) until gDrv_PumpReady sets
        ' driveractive. On timeout it shows a message box, requests a disconnect and returns
        ' False. The counter n is shared with DriverDisconnect, and both reset it.
        Do Until driveractive = True
            If n = 100 Then
                MsgBox("Driver Timeout")
                ' driveractive is still False here, so DriverDisconnect only sets driverDCmarked
                ' and returns at once; gDrv is released on the third PumpReady event that follows.
                DriverDisconnect()
                Return False
            End If
            n = n + 1
            System.Threading.Thread.Sleep(100)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Marks a disconnect and blocks until driveractive turns False, which happens when
    ''' gDrv_PumpReady calls DriverDC on its third later event; after more than 150 polls of 100 ms
    ''' (about 15 s), DriverDC is called here instead, which ends the loop.
    ''' </summary>
    Public Sub DriverDisconnect()

        driverDCmarked = True
        n = 0
        Do While driveractive
            System.Threading.Thread.Sleep(100)
            n = n + 1
            If n > 150 Then DriverDC()
        Loop

    End Sub
    ''' <summary>
    ''' Dropping both references detaches the event handler; any Set or get function called
    ''' afterwards dereferences Nothing and throws NullReferenceException.
    ''' </summary>
    Private Sub DriverDC()
        gDrv = Nothing
        gConn = Nothing
        driveractive = False
    End Sub

    '******************************>
    ' Part 4. GetData
    '******************************<
    Public Sub gDrv_PumpReady(ByRef mCommand As Pump913drv.prCommand, ByRef mPumpCommand As String, ByRef mBuffer As String) Handles gDrv.PumpReady
        'Kijk wat er uitgelezen kan worden
        On Error GoTo L1

        ' After a disconnect request, no registers are read: the first two events only count, and
        ' the third calls DriverDC.
        If driverDCmarked = True Then
            DCdelay = DCdelay + 1
            If DCdelay > 2 Then DriverDC()

        Else

            ' Each event refreshes only the fields of its own command, so values built from
            ' several fields mix readings taken in different events.
            If driveractive = True Then
                Select Case mCommand

                    Case Pump913drv.prCommand.prPumpMode 'give status values
                        PumpStatus = gDrv.get_PumpRegister(Pump913drv.regRequest.regPumpStatus)
                        AlarmVal = gDrv.get_PumpRegister(Pump913drv.regRequest.regAlarm)
                        PumpingMoode = gDrv.get_PumpRegister(Pump913drv.regRequest.regPumpMode)
                        Heater = gDrv.get_PumpRegister(Pump913drv.regRequest.regHeaterValue)

                    Case Pump913drv.prCommand.PrePress 'give pressure and flow values
                        NULmbaroffet = gDrv.get_Preset(prRequest.rePressure, prResult.prcold)
                        ' PrePress subtracts the cold pressure preset from the warm one and scales
                        ' the difference by 0.542888. FlowDesired adds PrePress and the scaled
                        ' offset to the snFlowgewenst ADC reading, so ADC 300 with PrePress 10 and
                        ' offset 5 gives 315.
                        PrePress = (gDrv.get_Preset(prRequest.rePressure, prResult.prWarm) - NULmbaroffet) * 0.542888
                        FeedingHeightOffset = gDrv.get_Preset(prRequest.rePresCo2, prResult.prcold) * 0.542888
                        FlowDesired = gDrv.get_ADC(Sensor.snFlowgewenst, Result.rsMbar) + PrePress + FeedingHeightOffset

                    Case Pump913drv.prCommand.prMbar 'give sensortemp and temp values
                        strtemp = gDrv.get_ADC(Pump913drv.Sensor.snMain, Pump913drv.Result.rsTemprature)
                        MainSensTemp = removeGTLT(strtemp)
                        strtemp = gDrv.get_ADC(Pump913drv.Sensor.snextra, Pump913drv.Result.rsTemprature)
                        ExtraSensorTemp = removeGTLT(strtemp)
                        DewarPress = gDrv.get_ADC(Sensor.snPressure, Result.rsMbar)
                        ' Scales the warm CO2 preset like PrePress, divides by 0.808, then adds 2
                        ' and keeps one decimal through CInt on tenths. A scaled value of 0.404
                        ' gives 0.5 × 10 + 20 = 25, and 25 / 10 = 2.5; CInt rounds halves to even.
                        Dewarlevel = CInt(((((gDrv.get_Preset(prRequest.rePresCo2, prResult.prWarm) - NULmbaroffet) * 0.542888) / 0.808) * 10) + 20) / 10
                        FeedingHeightOffset = gDrv.get_Preset(prRequest.rePresCo2, prResult.prcold) * 0.542888
                        ' Mode 15 takes the RS232 flow setting directly. Modes 13 and 14 treat it
                        ' as a percentage of the snFlowgewenst ADC reading, so ADC 200 with
                        ' setting 50 gives 100. Any other mode copies FlowDesired, which already
                        ' includes both offsets. Val yields 0 for text with no leading number.
                        If PumpingMoode = 15 Then
                            FlowPreset = Val(gDrv.get_RS232Get(Pump913drv.RScon.rscFlow)) + PrePress + FeedingHeightOffset
                        ElseIf PumpingMoode = 13 Or PumpingMoode = 14 Then
                            FlowPreset = ((gDrv.get_ADC(Sensor.snFlowgewenst, Result.rsMbar) * Val(gDrv.get_RS232Get(Pump913drv.RScon.rscFlow))) / 100) + PrePress + FeedingHeightOffset
                        Else
                            FlowPreset = FlowDesired
                        End If
                        strtemp = gDrv.get_ADC(Pump913drv.Sensor.snTempSetpoint, Pump913drv.Result.rsTemprature)
                        TempPotm = removeGTLT(strtemp)

                    Case Pump913drv.prCommand.regAlarm 'give fill timer interval
                        FillTimeInterval = gDrv.get_PumpTimer(Pump913drv.TimeRequest.trTimerCurrent)

                    Case Pump913drv.prCommand.regTimeEndOfFill 'give time to end of fill
                        FillTimeTogo = gDrv.get_PumpTimer(Pump913drv.TimeRequest.trEETimerPreset)

                    Case Pump913drv.prCommand.prCO2 'give RS232 values
                        strtemp = gDrv.get_RS232Get(Pump913drv.RScon.rscTemprature)
                        Temp = removeGTLT(strtemp)
                        If PumpingMoode = 14 Then
                            Flow = gDrv.get_RS232Get(Pump913drv.RScon.rscFlow)
                        Else
                            Flow = gDrv.get_RS232Get(Pump913drv.RScon.rscFlow)
                        End If
                        ' Unlike Temp, Flow and Control are converted to Int32 without passing
                        ' through removeGTLT.
                        Control = gDrv.get_RS232Get(Pump913drv.RScon.rscControl)

                    End Select

            Else
                ' While inactive, the first six events only raise StartupDelay. From the seventh
                ' event on, prCO2 events fill the RS232 fields, and a PressureMode event reads the
                ' serial number and activates the driver, which releases DriverInit's wait.
                If StartupDelay > 5 Then
                    Select Case mCommand

                        Case Pump913drv.prCommand.prCO2

                            strtemp = gDrv.get_RS232Get(Pump913drv.RScon.rscTemprature)
                            Temp = removeGTLT(strtemp)
                            Flow = gDrv.get_RS232Get(Pump913drv.RScon.rscFlow)
                            Control = gDrv.get_RS232Get(Pump913drv.RScon.rscControl)

                        Case Pump913drv.prCommand.PressureMode
                            'driverdata get ready
                            Serial = gDrv.PumpSerialNumber
                            ' The first character picks a prefix that replaces the first two
                            ' characters, so 'F1234' becomes '#815 20' + '234'; an unlisted first
                            ' character leaves the serial unchanged. Ser repeats this table, so
                            ' the two must be changed together.
                            model = Left(Serial, 1)
                            Select Case model
                                Case "F"
                                    Serial = "#815 20" + Mid(Serial, 3)
                                Case "E"
                                    Serial = "#810 20" + Mid(Serial, 3)
                                Case "D"
                                    Serial = "#805 20" + Mid(Serial, 3)
                                Case "C"
                                    Serial = "#915 20" + Mid(Serial, 3)
                                Case "B"
                                    Serial = "#910 20" + Mid(Serial, 3)
                                Case "A"
                                    Serial = "#905 20" + Mid(Serial, 3)
                                Case "1"
                                    Serial = "#605 20" + Mid(Serial, 3)
                                Case "2"
                                    Serial = "#606 20" + Mid(Serial, 3)
                                Case "3"
                                    Serial = "#607 20" + Mid(Serial, 3)
                                Case "4"
                                    Serial = "#608 20" + Mid(Serial, 3)
                                Case "5"
                                    Serial = "#609 20" + Mid(Serial, 3)
                            End Select

                            ' Set only after Serial is stored, so callers can read the serial as
                            ' soon as DriverInit returns True.
                            driveractive = True
                    End Select
                Else
                    StartupDelay = StartupDelay + 1
                End If

            End If
        End If
L0:
        Exit Sub
' Any error in the handler, including one from removeGTLT or a driver call, ends the event at L0.
' Only error -2147417843 skips the message box.
L1:
        If Err.Number = -2147417843 Then Resume L0 'This is of the Comport has closed by a disconnect
        MsgBox("error in getdata, err:" & Err.Description)
        Resume L0
    End Sub
    '******************************>
    ' Part 5. SetData
    '******************************<
    Public Function setcomport(comnumber As Integer) As Boolean
        ' Returns whatever the driver reports. Like every setter here, it needs gDrv, so it works
        ' only between DriverInit and DriverDC.
        Return gDrv.get_CommPort(comnumber)
    End Function
    Public Function SetContr(ContrSet As Int32) As Boolean
        ' Each setter writes one RS232 value through the driver and returns its result; the new
        ' value appears in Temp, Flow or Control only after the next prCO2 event reads it back.
        Return gDrv.get_RS232Set(Pump913drv.RScon.rscControl, ContrSet)
    End Function
    Public Function SetFlow(FlowSet As Int32) As Boolean
        Return gDrv.get_RS232Set(Pump913drv.RScon.rscFlow, FlowSet)
    End Function
    Public Function SetTemp(TempSet As Int32) As Boolean
        Return gDrv.get_RS232Set(Pump913drv.RScon.rscTemprature, TempSet)
    End Function

    '******************************>
    ' Part 6. Get operating values
    '******************************<
    Public Function getmainsensortemperature(ByRef mainTemp As Double) As Boolean
        ' Reads and converts the value immediately, but the Boolean result is driveractive, not
        ' whether the read succeeded; out-of-table resistances come back as -200 or 125.
        mainTemp = AnaToTemp(Pump913drv.Sensor.snMain)
        Return driveractive
    End Function
    Public Function getextrasensortemperature(ByRef extraTemp As Double) As Boolean
        extraTemp = AnaToTemp(Pump913drv.Sensor.snextra)
        Return driveractive
    End Function
    Public Function getpressure(ByRef pressure As Int32) As Boolean
        ' Reads the ADC directly instead of using the cached DewarPress; the result is converted
        ' into the Int32 argument.
        pressure = gDrv.get_ADC(Sensor.snPressure, Result.rsMbar)
        Return driveractive
    End Function

    Public Function getheater(ByRef heater As Int32) As Boolean
        heater = gDrv.get_PumpRegister(Pump913drv.regRequest.regHeaterValue)
        Return driveractive
    End Function

    Public Function getpumpstatus(ByRef pumpget As Int32) As Boolean
        pumpget = gDrv.get_PumpRegister(regRequest.regPumpStatus)
        Return driveractive
    End Function

    'New added 20140729
    Public Function Ser() As String


        ' Performs the same rewrite as the PressureMode case in gDrv_PumpReady, but on demand. It
        ' also overwrites the shared Serial and model fields.
        Serial = gDrv.PumpSerialNumber
        model = Left(Serial, 1)
        Select Case model
            Case "F"
                Serial = "#815 20" + Mid(Serial, 3)
            Case "E"
                Serial = "#810 20" + Mid(Serial, 3)
            Case "D"
                Serial = "#805 20" + Mid(Serial, 3)
            Case "C"
                Serial = "#915 20" + Mid(Serial, 3)
            Case "B"
                Serial = "#910 20" + Mid(Serial, 3)
            Case "A"
                Serial = "#905 20" + Mid(Serial, 3)
            Case "1"
                Serial = "#605 20" + Mid(Serial, 3)
            Case "2"
                Serial = "#606 20" + Mid(Serial, 3)
            Case "3"
                Serial = "#607 20" + Mid(Serial, 3)
            Case "4"
                Serial = "#608 20" + Mid(Serial, 3)
            Case "5"
                Serial = "#609 20" + Mid(Serial, 3)
        End Select

        Return Serial
    End Function
    'new, caused by new firmware 20140521
    Private Function removeGTLT(s As String) As Int32
        ' Strips one leading '>' or '<' and lets the return convert the rest to Int32, so '>125'
        ' gives 125. An empty string makes First throw InvalidOperationException, and non-numeric
        ' text fails the conversion.
        If s.First = ">" Or s.First = "<" Then
            Return Right(s, Len(s) - 1)
        Else
            Return s
        End If
    End Function

    '******************************>
    ' Part 8. PT100 Temp
    '******************************<

    Private Function AnaToTemp(ByVal mSensor As Pump913drv.Sensor) As Double
        ' The whole-degree part comes from the index found in mPTRes, and the fraction from linear
        ' interpolation toward the next entry.
        Dim x1 As Integer
        Dim x2 As Integer
        Dim x As Double
        Dim R As Object
        Select Case mSensor
            ' Only these four sensors are converted; any other sensor returns 0.
            Case Pump913drv.Sensor.snMain, Pump913drv.Sensor.snextra, Pump913drv.Sensor.snPressure, Pump913drv.Sensor.snFlowistig
                R = gDrv.get_ADC(mSensor, Pump913drv.Result.rsResistance)
                ' In-range readings are searched; readings below mPTRes(0) return PTRANGEMIN, and
                ' readings above mPTRes(325) return PTRANGEMAX.
                If (R <= mPTRes(325)) And (R >= mPTRes(0)) Then
                    ' The binary search keeps mPTRes(x1) <= R < mPTRes(x2) and stops once
                    ' mPTRes(x) <= R < mPTRes(x + 1), which requires an ascending table. For R =
                    ' 100.2, x goes 162, 244, 203, 182, 192, 197, 200, where 100.0 <= 100.2 <
                    ' 100.39.
                    x = 162
                    x2 = 326
                    x1 = 0
                    Do Until R < mPTRes(x + 1) And R >= mPTRes(x)
                        If R < mPTRes(x) Then
                            x2 = x
                        Else
                            x1 = x
                        End If
                        x = x1 + ((x2 - x1) \ 2)
                    Loop

                    ' For R = 100.2 at x = 200, the result is 0 + round(0.2 × 1 / 0.39, 1) = 0.5
                    ' degrees. Each table step is one degree, so the fraction is the share of that
                    ' step covered.
                    Return x - 200 + Math.Round(Math.Round(R - mPTRes(x), 2) * (1 / Math.Round(mPTRes(x + 1) - mPTRes(x), 2)), 1)
                ElseIf R <= mPTRes(325) Then
                    Return PTRANGEMIN
                Else
                    Return PTRANGEMAX
                End If
            Case Else
                Return 0

        End Select

    End Function

    ''' <summary>
    ''' Fills indexes 0 to 326 in ascending order, which AnaToTemp's search depends on; DriverInit
    ''' calls this before any conversion can happen.
    ''' </summary>
    Private Sub Define_Pt100_temp()
        mPTRes(326) = 148.66
        mPTRes(325) = 148.32
        mPTRes(324) = 147.94
        mPTRes(323) = 147.56
        mPTRes(322) = 147.18
        mPTRes(321) = 146.8
        mPTRes(320) = 146.42
        mPTRes(319) = 146.03
        mPTRes(318) = 145.65
        mPTRes(317) = 145.27
        mPTRes(316) = 144.89
        mPTRes(315) = 144.5
        mPTRes(314) = 144.12
        mPTRes(313) = 143.73
        mPTRes(312) = 143.35
        mPTRes(311) = 142.96
        mPTRes(310) = 142.58
        mPTRes(309) = 142.19
        mPTRes(308) = 141.81
        mPTRes(307) = 141.42
        mPTRes(306) = 141.03
        mPTRes(305) = 140.65
        mPTRes(304) = 140.26
        mPTRes(303) = 139.88
        mPTRes(302) = 139.49
        mPTRes(301) = 139.11
        mPTRes(300) = 138.7
        mPTRes(299) = 138.32
        mPTRes(298) = 137.94
        mPTRes(297) = 137.56
        mPTRes(296) = 137.18
        mPTRes(295) = 136.8
        mPTRes(294) = 136.42
        mPTRes(293) = 136.03
        mPTRes(292) = 135.65
        mPTRes(291) = 135.27
        mPTRes(290) = 134.89
        mPTRes(289) = 134.5
        mPTRes(288) = 134.12
        mPTRes(287) = 133.73
        mPTRes(286) = 133.35
        mPTRes(285) = 132.96
        mPTRes(284) = 132.58
        mPTRes(283) = 132.19
        mPTRes(282) = 131.81
        mPTRes(281) = 131.42
        mPTRes(280) = 131.03
        mPTRes(279) = 130.65
        mPTRes(278) = 130.26
        mPTRes(277) = 129.88
        mPTRes(276) = 129.49
        mPTRes(275) = 129.11
        mPTRes(274) = 128.72
        mPTRes(273) = 128.33
        mPTRes(272) = 127.94
        mPTRes(271) = 127.56
        mPTRes(270) = 127.17
        mPTRes(269) = 126.78
        mPTRes(268) = 126.4
        mPTRes(267) = 126.01
        mPTRes(266) = 125.62
        mPTRes(265) = 125.23
        mPTRes(264) = 124.85
        mPTRes(263) = 124.46
        mPTRes(262) = 124.07
        mPTRes(261) = 123.68
        mPTRes(260) = 123.29
        mPTRes(259) = 122.9
        mPTRes(258) = 122.51
        mPTRes(257) = 122.13
        mPTRes(256) = 121.74
        mPTRes(255) = 121.35
        mPTRes(254) = 120.96
        mPTRes(253) = 120.57
        mPTRes(252) = 120.18
        mPTRes(251) = 119.79
        mPTRes(250) = 119.4
        mPTRes(249) = 119.01
        mPTRes(248) = 118.62
        mPTRes(247) = 118.24
        mPTRes(246) = 117.85
        mPTRes(245) = 117.47
        mPTRes(244) = 117.08
        mPTRes(243) = 116.7
        mPTRes(242) = 116.31
        mPTRes(241) = 115.93
        mPTRes(240) = 115.54
        mPTRes(239) = 115.15
        mPTRes(238) = 114.77
        mPTRes(237) = 114.38
        mPTRes(236) = 113.99
        mPTRes(235) = 113.61
        mPTRes(234) = 113.22
        mPTRes(233) = 112.83
        mPTRes(232) = 112.45
        mPTRes(231) = 112.06
        mPTRes(230) = 111.67
        mPTRes(229) = 111.28
        mPTRes(228) = 110.9
        mPTRes(227) = 110.51
        mPTRes(226) = 110.12
        mPTRes(225) = 109.73
        mPTRes(224) = 109.35
        mPTRes(223) = 108.96
        mPTRes(222) = 108.57
        mPTRes(221) = 108.18
        mPTRes(220) = 107.79
        mPTRes(219) = 107.4
        mPTRes(218) = 107.02
        mPTRes(217) = 106.63
        mPTRes(216) = 106.24
        mPTRes(215) = 105.85
        mPTRes(214) = 105.46
        mPTRes(213) = 105.07
        mPTRes(212) = 104.68
        mPTRes(211) = 104.29
        mPTRes(210) = 103.9
        mPTRes(209) = 103.51
        mPTRes(208) = 103.12
        mPTRes(207) = 102.73
        mPTRes(206) = 102.34
        mPTRes(205) = 101.95
        mPTRes(204) = 101.56
        mPTRes(203) = 101.17
        mPTRes(202) = 100.78
        mPTRes(201) = 100.39
        mPTRes(200) = 100.0
        mPTRes(199) = 99.61
        mPTRes(198) = 99.22
        mPTRes(197) = 98.83
        mPTRes(196) = 98.44
        mPTRes(195) = 98.04
        mPTRes(194) = 97.65
        mPTRes(193) = 97.26
        mPTRes(192) = 96.87
        mPTRes(191) = 96.48
        mPTRes(190) = 96.09
        mPTRes(189) = 95.69
        mPTRes(188) = 95.3
        mPTRes(187) = 94.91
        mPTRes(186) = 94.52
        mPTRes(185) = 94.12
        mPTRes(184) = 93.73
        mPTRes(183) = 93.34
        mPTRes(182) = 92.95
        mPTRes(181) = 92.55
        mPTRes(180) = 92.16
        mPTRes(179) = 91.77
        mPTRes(178) = 91.37
        mPTRes(177) = 90.98
        mPTRes(176) = 90.59
        mPTRes(175) = 90.19
        mPTRes(174) = 89.8
        mPTRes(173) = 89.4
        mPTRes(172) = 89.01
        mPTRes(171) = 88.62
        mPTRes(170) = 88.22
        mPTRes(169) = 87.83
        mPTRes(168) = 87.43
        mPTRes(167) = 87.04
        mPTRes(166) = 86.64
        mPTRes(165) = 86.25
        mPTRes(164) = 85.85
        mPTRes(163) = 85.46
        mPTRes(162) = 85.06
        mPTRes(161) = 84.67
        mPTRes(160) = 84.27
        mPTRes(159) = 83.88
        mPTRes(158) = 83.48
        mPTRes(157) = 83.08
        mPTRes(156) = 82.69
        mPTRes(155) = 82.29
        mPTRes(154) = 81.89
        mPTRes(153) = 81.5
        mPTRes(152) = 81.1
        mPTRes(151) = 80.7
        mPTRes(150) = 80.31
        mPTRes(149) = 79.91
        mPTRes(148) = 79.51
        mPTRes(147) = 79.11
        mPTRes(146) = 78.72
        mPTRes(145) = 78.32
        mPTRes(144) = 77.92
        mPTRes(143) = 77.52
        mPTRes(142) = 77.13
        mPTRes(141) = 76.73
        mPTRes(140) = 76.33
        mPTRes(139) = 75.93
        mPTRes(138) = 75.53
        mPTRes(137) = 75.13
        mPTRes(136) = 74.73
        mPTRes(135) = 74.33
        mPTRes(134) = 73.93
        mPTRes(133) = 73.53
        mPTRes(132) = 73.13
        mPTRes(131) = 72.73
        mPTRes(130) = 72.33
        mPTRes(129) = 71.93
        mPTRes(128) = 71.53
        mPTRes(127) = 71.13
        mPTRes(126) = 70.73
        mPTRes(125) = 70.33
        mPTRes(124) = 69.93
        mPTRes(123) = 69.53
        mPTRes(122) = 69.13
        mPTRes(121) = 68.73
        mPTRes(120) = 68.33
        mPTRes(119) = 67.92
        mPTRes(118) = 67.52
        mPTRes(117) = 67.12
        mPTRes(116) = 66.72
        mPTRes(115) = 66.31
        mPTRes(114) = 65.91
        mPTRes(113) = 65.51
        mPTRes(112) = 65.11
        mPTRes(111) = 64.7
        mPTRes(110) = 64.3
        mPTRes(109) = 63.9
        mPTRes(108) = 63.49
        mPTRes(107) = 63.09
        mPTRes(106) = 62.68
        mPTRes(105) = 62.28
        mPTRes(104) = 61.87
        mPTRes(103) = 61.47
        mPTRes(102) = 61.06
        mPTRes(101) = 60.66
        mPTRes(100) = 60.25
        mPTRes(99) = 59.85
        mPTRes(98) = 59.44
        mPTRes(97) = 59.04
        mPTRes(96) = 58.63
        mPTRes(95) = 58.22
        mPTRes(94) = 57.82
        mPTRes(93) = 57.41
        mPTRes(92) = 57.0
        mPTRes(91) = 56.6
        mPTRes(90) = 56.19
        mPTRes(89) = 55.78
        mPTRes(88) = 55.38
        mPTRes(87) = 54.97
        mPTRes(86) = 54.56
        mPTRes(85) = 54.15
        mPTRes(84) = 53.74
        mPTRes(83) = 53.33
        mPTRes(82) = 52.92
        mPTRes(81) = 52.52
        mPTRes(80) = 52.11
        mPTRes(79) = 51.7
        mPTRes(78) = 51.29
        mPTRes(77) = 50.88
        mPTRes(76) = 50.47
        mPTRes(75) = 50.06
        mPTRes(74) = 49.64
        mPTRes(73) = 49.23
        mPTRes(72) = 48.82
        mPTRes(71) = 48.41
        mPTRes(70) = 48.0
        mPTRes(69) = 47.59
        mPTRes(68) = 47.18
        mPTRes(67) = 46.76
        mPTRes(66) = 46.35
        mPTRes(65) = 45.94
        mPTRes(64) = 45.52
        mPTRes(63) = 45.11
        mPTRes(62) = 44.7
        mPTRes(61) = 44.28
        mPTRes(60) = 43.87
        mPTRes(59) = 43.45
        mPTRes(58) = 43.04
        mPTRes(57) = 42.63
        mPTRes(56) = 42.21
        mPTRes(55) = 41.79
        mPTRes(54) = 41.38
        mPTRes(53) = 40.96
        mPTRes(52) = 40.55
        mPTRes(51) = 40.13
        mPTRes(50) = 39.71
        mPTRes(49) = 39.3
        mPTRes(48) = 38.88
        mPTRes(47) = 38.46
        mPTRes(46) = 38.04
        mPTRes(45) = 37.63
        mPTRes(44) = 37.21
        mPTRes(43) = 36.79
        mPTRes(42) = 36.37
        mPTRes(41) = 35.95
        mPTRes(40) = 35.53
        mPTRes(39) = 35.11
        mPTRes(38) = 34.69
        mPTRes(37) = 34.27
        mPTRes(36) = 33.85
        mPTRes(35) = 33.43
        mPTRes(34) = 33.01
        mPTRes(33) = 32.59
        mPTRes(32) = 32.16
        mPTRes(31) = 31.74
        mPTRes(30) = 31.32
        mPTRes(29) = 30.9
        mPTRes(28) = 30.47
        mPTRes(27) = 30.05
        mPTRes(26) = 29.63
        mPTRes(25) = 29.2
        mPTRes(24) = 28.78
        mPTRes(23) = 28.35
        mPTRes(22) = 27.93
        mPTRes(21) = 27.5
        mPTRes(20) = 27.08
        mPTRes(19) = 26.65
        mPTRes(18) = 26.23
        mPTRes(17) = 25.8
        mPTRes(16) = 25.37
        mPTRes(15) = 24.94
        mPTRes(14) = 24.52
        mPTRes(13) = 24.09
        mPTRes(12) = 23.66
        mPTRes(11) = 23.23
        mPTRes(10) = 22.8
        mPTRes(9) = 22.37
        mPTRes(8) = 21.94
        mPTRes(7) = 21.51
        mPTRes(6) = 21.08
        mPTRes(5) = 20.65
        mPTRes(4) = 20.22
        mPTRes(3) = 19.79
        mPTRes(2) = 19.36
        mPTRes(1) = 18.93
        mPTRes(0) = 18.49
    End Sub

End Class
