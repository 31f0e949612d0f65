using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Pump913drv
{
	/// <summary>
	/// The command that each PumpReady event reports.
	/// </summary>
	[Guid("41C0B761-EA60-469F-BE02-6D5ED18EBF2F")]
	public enum prCommand
	{
		prPumpMode,
		PrePress,
		prMbar,
		regAlarm,
		regTimeEndOfFill,
		prCO2,
		PressureMode
	}

	[Guid("A6C9AC07-D828-4967-8613-E7D604049C3A")]
	public enum regRequest
	{
		regPumpStatus,
		regAlarm,
		regPumpMode,
		regHeaterValue
	}

	[Guid("CD68B2F9-8DCB-4F39-9F0A-72A85FD3ECF7")]
	public enum prRequest
	{
		reVesselWarning,
		rePressure,
		rePresCo2
	}

	[Guid("CDA56AC5-A520-41F2-9336-1507E5D16B44")]
	public enum prResult
	{
		prcold,
		prWarm
	}

	[Guid("BE32336B-61DB-4E9D-BF6E-5F59963EA3F5")]
	public enum prPort
	{
		ppC
	}

	[Guid("6F430105-7330-4A84-B79D-1DB09C1813D2")]
	public enum prDirection
	{
		pdOut
	}

	/// <summary>
	/// The event source interface: the driver's connection point calls PumpReady on each advised sink.
	/// </summary>
	[ComImport]
	[Guid("395113BF-79E0-4BA3-9846-8D99FA0C0212")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	public interface __PumpMonitor
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PumpReady([In][Out] ref prCommand mCommand, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string mPumpCommand, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string mBuffer);
	}

	[ComVisible(false)]
	public delegate void __PumpMonitor_PumpReadyEventHandler(ref prCommand mCommand, ref string mPumpCommand, ref string mBuffer);

	/// <summary>
	/// On a COM object, adding or removing a PumpReady handler goes through __PumpMonitor_EventProvider.
	/// </summary>
	[ComEventInterface(typeof(__PumpMonitor), typeof(__PumpMonitor_EventProvider))]
	[ComVisible(false)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public interface __PumpMonitor_Event
	{
		event __PumpMonitor_PumpReadyEventHandler PumpReady;
	}

	/// <summary>
	/// The monitor's interface as callers see it: PumpMonitor___v0 with the PumpReady event.
	/// </summary>
	[ComImport]
	[Guid("4B0551A6-5B7F-41B5-893F-A6FEDE748822")]
	[CoClass(typeof(PumpMonitorClass))]
	public interface PumpMonitor : PumpMonitor___v0, __PumpMonitor_Event
	{
	}

	internal sealed partial class __PumpMonitor_EventProvider
	{
		event __PumpMonitor_PumpReadyEventHandler __PumpMonitor_Event.PumpReady
		{
			add { this.add_PumpReady(value); }
			remove { this.remove_PumpReady(value); }
		}

		/// <summary>
		/// Unadvises every sink still listed and releases the connection point. Dispose invokes it
		/// by name.
		/// </summary>
		~__PumpMonitor_EventProvider()
		{
			try
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (__PumpMonitor_SinkHelper sinkHelper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
		}
	}
}
