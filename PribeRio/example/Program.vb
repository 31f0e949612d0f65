''' <summary>
''' Uses PribeRio as a calling program would. Arguments: COM port, flow, temperature and control
''' setpoints, for example: 3 120 -150 1.
''' </summary>
Module Program
    ''' <summary>
    ''' Main needs at least four arguments, read by index as port, flow, temperature and control.
    ''' With fewer, the first call that reads a missing one throws.
    ''' </summary>
    Sub Main(args As String())
        Dim pump As New PribeRio.PribeRio
        Console.WriteLine("DriverInit: " & pump.DriverInit())

        ' One full cycle of PumpReady events fills every reading.
        Thread.Sleep(1000)
        Console.WriteLine("PumpStatus: " & pump.PumpStatus & ", AlarmVal: " & pump.AlarmVal & ", PumpingMoode: " & pump.PumpingMoode & ", Heater: " & pump.Heater)
        Console.WriteLine("NULmbaroffet: " & pump.NULmbaroffet & ", PrePress: " & pump.PrePress & ", FeedingHeightOffset: " & pump.FeedingHeightOffset & ", FlowDesired: " & pump.FlowDesired)
        Console.WriteLine("MainSensTemp: " & pump.MainSensTemp & ", ExtraSensorTemp: " & pump.ExtraSensorTemp & ", DewarPress: " & pump.DewarPress & ", Dewarlevel: " & pump.Dewarlevel & ", FlowPreset: " & pump.FlowPreset & ", TempPotm: " & pump.TempPotm)
        Console.WriteLine("FillTimeInterval: " & pump.FillTimeInterval & ", FillTimeTogo: " & pump.FillTimeTogo)
        Console.WriteLine("Temp: " & pump.Temp & ", Flow: " & pump.Flow & ", Control: " & pump.Control)

        Console.WriteLine("setcomport(" & args(0) & "): " & pump.setcomport(args(0)))
        Console.WriteLine("SetFlow(" & args(1) & "): " & pump.SetFlow(args(1)))
        Console.WriteLine("SetTemp(" & args(2) & "): " & pump.SetTemp(args(2)))
        Console.WriteLine("SetContr(" & args(3) & "): " & pump.SetContr(args(3)))
        ' Waits again so the setpoints written above have been read back into Temp, Flow and
        ' Control before they are printed a second time.
        Thread.Sleep(1000)
        Console.WriteLine("Temp: " & pump.Temp & ", Flow: " & pump.Flow & ", Control: " & pump.Control)

        ' Each get function returns a success flag and writes its reading into the variable passed
        ' to it. Both are printed, so a failed read still shows whatever value the variable held.
        Dim mainTemp, extraTemp As Double
        Dim pressure, heater, status As Int32
        Console.WriteLine("getmainsensortemperature: " & pump.getmainsensortemperature(mainTemp) & ", " & mainTemp)
        Console.WriteLine("getextrasensortemperature: " & pump.getextrasensortemperature(extraTemp) & ", " & extraTemp)
        Console.WriteLine("getpressure: " & pump.getpressure(pressure) & ", " & pressure)
        Console.WriteLine("getheater: " & pump.getheater(heater) & ", " & heater)
        Console.WriteLine("getpumpstatus: " & pump.getpumpstatus(status) & ", " & status)
        Console.WriteLine("Ser: " & pump.Ser())

        ' After DriverDisconnect, gDrv is Nothing, so the line below prints True when the driver
        ' was released.
        pump.DriverDisconnect()
        Console.WriteLine("DriverDisconnect: driver released: " & (pump.gDrv Is Nothing))
    End Sub
End Module
