// Stand-in for the Pump913 driver's entry class, whose real form is a COM server that talks to the
// pump over RS232; neither is to be had here. Its PumpMonitor is PumpMonitorStandIn, on the pump
// file that the environment variable PUMP913_PUMP names.
namespace Pump913drv
{
	public class Connector
	{
		public PumpMonitor PumpMonitor { get; } = new PumpMonitorStandIn(System.Environment.GetEnvironmentVariable("PUMP913_PUMP"));
	}
}
