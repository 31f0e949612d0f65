// Stand-in for the Pump913 driver's monitor and the pump on its RS232 port; neither is to be had
// here. The pump's state is a text file, one name=value a line, each name the enum member the
// driver is asked for (rePressure.prWarm for a Preset, snMain.rsResistance for get_ADC), or
// PumpSerialNumber, or CommPort. A value goes back as the file writes it; a missing name reads "0".
// While a pump file is there, PumpReady cycles through the commands from a background thread.
using System;
using System.Collections.Generic;
using System.IO;
using System.Threading;

namespace Pump913drv
{
	public class PumpMonitorStandIn : PumpMonitor
	{
		private static readonly prCommand[] Cycle = { prCommand.prPumpMode, prCommand.PrePress, prCommand.prMbar, prCommand.regAlarm, prCommand.regTimeEndOfFill, prCommand.prCO2, prCommand.PressureMode };

		private readonly Dictionary<string, string> pump = new Dictionary<string, string>();

		public event __PumpMonitor_PumpReadyEventHandler PumpReady;

		public PumpMonitorStandIn(string pumpFile)
		{
			// With no pump file no pump answers, so no event comes.
			if (pumpFile == null || !File.Exists(pumpFile))
			{
				return;
			}
			foreach (string line in File.ReadAllLines(pumpFile))
			{
				int equals = line.IndexOf('=');
				if (equals > 0)
				{
					pump[line.Substring(0, equals).Trim()] = line.Substring(equals + 1).Trim();
				}
			}
			new Thread(RaisePumpReady) { IsBackground = true }.Start();
		}

		private void RaisePumpReady()
		{
			for (int i = 0; ; i = (i + 1) % Cycle.Length)
			{
				Thread.Sleep(20);
				prCommand command = Cycle[i];
				string pumpCommand = command.ToString();
				string buffer = "";
				PumpReady?.Invoke(ref command, ref pumpCommand, ref buffer);
			}
		}

		private object Read(string name)
		{
			lock (pump)
			{
				return pump.TryGetValue(name, out string value) ? value : "0";
			}
		}

		public object PumpSerialNumber => Read("PumpSerialNumber");

		public bool get_CommPort(short mintCommPort) => Read("CommPort").Equals(mintCommPort.ToString());

		public object get_ADC(Sensor mSensor, Result Desired) => Read(mSensor + "." + Desired);

		public object get_Preset(prRequest presetrequest, prResult presetresult) => Read(presetrequest + "." + presetresult);

		public object get_PumpTimer(TimeRequest req) => Read(req.ToString());

		public object get_PumpRegister(regRequest req) => Read(req.ToString());

		public object get_RS232Get(RScon Registerr) => Read(Registerr.ToString());

		public bool get_RS232Set(RScon Register, short value)
		{
			lock (pump)
			{
				pump[Register.ToString()] = value.ToString();
			}
			return true;
		}

		object PumpMonitor___v0.mwtmrFastPoll { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		object PumpMonitor___v0.this[string mSerialNumber] => throw new NotSupportedException();
		string PumpMonitor___v0.PumpInfo => throw new NotSupportedException();
		object PumpMonitor___v0.get_PumpPort(prPort req, prDirection dir) => throw new NotSupportedException();
		bool PumpMonitor___v0.get_SetTimer(short mintTime) => throw new NotSupportedException();
		bool PumpMonitor___v0.get_Setpumpheightcalibrate(short heightcalibrate) => throw new NotSupportedException();
		bool PumpMonitor___v0.get_Setafvoerlengtecalibrate(short lengthcalibrate) => throw new NotSupportedException();
		bool PumpMonitor___v0.get_PumpWrite(string sendCommand) => throw new NotSupportedException();
		void PumpMonitor___v0.setfastpol(ref int value) => throw new NotSupportedException();
		void PumpMonitor___v0.setpol(ref int value) => throw new NotSupportedException();
		void PumpMonitor___v0.setslowpol(ref int value) => throw new NotSupportedException();
		bool PumpMonitor___v0.get_SetDebug(bool debugon) => throw new NotSupportedException();
		void PumpMonitor___v0.mPumpReady(ref prCommand mCommand, ref string mPumpCommand, ref string mBuffer) => throw new NotSupportedException();
	}
}
