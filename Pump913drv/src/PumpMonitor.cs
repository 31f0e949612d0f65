/*
 * Declares the .NET view of a COM pump-monitoring component and carries calls and events across
 * the COM boundary. Callers work through PumpMonitorClass, whose extern members pass each call to
 * the underlying COM object using the dispatch ids and marshaling rules declared on the
 * interfaces. The enums give symbolic values for the parameterized getters, such as which sensor
 * and which unit get_ADC reads. Events flow the other way. __PumpMonitor_EventProvider finds the
 * connection point for __PumpMonitor and registers one __PumpMonitor_SinkHelper per handler, and
 * each helper forwards PumpReady callbacks with their by-ref arguments to the handler it holds.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Pump913drv
{
	/// <summary>
	/// Hidden interface with the full member set, including the mwtmrFastPoll, DrvSerialNumber,
	/// PumpSerialNumber and PumpInfo properties that _PumpMonitor lacks. Its Guid must match the
	/// registered interface, or casting the COM object to it fails.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[Guid("4B0551A6-5B7F-41B5-893F-A6FEDE748822")]
	public interface PumpMonitor___v0
	{
		/// <summary>
		/// Marshaled as an IDispatch pointer in both directions, so any value assigned must be a
		/// COM-visible object.
		/// </summary>
		[DispId(1073938441)]
		object mwtmrFastPoll
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			[DispId(1073938441)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1073938441)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// Read-only parameterized property. IndexerName keeps the COM name DrvSerialNumber, and
		/// the result comes back as a VARIANT, so callers must cast the object themselves.
		/// </summary>
		[IndexerName("DrvSerialNumber")]
		[DispId(1745027087)]
		object this[[In][MarshalAs(UnmanagedType.BStr)] string mSerialNumber = "00000000"] { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)] [DispId(1745027087)] get; }

		[DispId(1745027086)]
		object PumpSerialNumber
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Struct)]
			[DispId(1745027086)]
			get;
		}

		/// <summary>
		/// COM parameterized property getters appear here as get_ methods marked SpecialName. The
		/// short argument defaults to 1 when omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027085)]
		bool get_CommPort([In] short mintCommPort = 1);

		/// <summary>
		/// With both defaults the call asks for Sensor.snMain (3) in Result.rsTemprature (6) form.
		/// The runtime type of the VARIANT result is decided by the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027084)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_ADC([In] Pump913drv.Sensor mSensor = Pump913drv.Sensor.snMain, [In] Pump913drv.Result Desired = Pump913drv.Result.rsTemprature);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027083)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_Preset([In] prRequest presetrequest = prRequest.reVesselWarning, [In] prResult presetresult = prResult.prcold);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027082)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_PumpTimer([In] Pump913drv.TimeRequest req = Pump913drv.TimeRequest.trOnTime);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027081)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_PumpRegister([In] regRequest req = regRequest.regPumpStatus);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027080)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_PumpPort([In] prPort req = prPort.ppC, [In] prDirection dir = prDirection.pdOut);

		[DispId(1745027079)]
		string PumpInfo
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			[DispId(1745027079)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027078)]
		bool get_SetTimer([In] short mintTime);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027077)]
		bool get_Setpumpheightcalibrate([In] short heightcalibrate);

		[DispId(1745027076)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		bool get_Setafvoerlengtecalibrate([In] short lengthcalibrate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027075)]
		bool get_PumpWrite([In][MarshalAs(UnmanagedType.BStr)] string sendCommand);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027074)]
		bool get_RS232Set([In] Pump913drv.RScon Register = Pump913drv.RScon.rscControl, [In] short value = 0);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027073)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_RS232Get([In] Pump913drv.RScon Registerr = Pump913drv.RScon.rscFlow);

		/// <summary>
		/// A plain method without SpecialName that takes an int by reference, so the COM side can
		/// write a new value back into the caller's variable.
		/// </summary>
		[DispId(1610809368)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void setfastpol([In][Out] ref int value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809369)]
		void setpol([In][Out] ref int value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809370)]
		void setslowpol([In][Out] ref int value);

		[DispId(1745027072)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		bool get_SetDebug([In] bool debugon);

		/// <summary>
		/// Matches the PumpReady event signature. All three arguments are in/out, so changes made
		/// by the callee are copied back to the caller.
		/// </summary>
		[DispId(1610809371)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void mPumpReady([In][Out] ref prCommand mCommand, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string mPumpCommand, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string mBuffer);
	}

	/// <summary>
	/// Dual, non-extensible interface that omits the four properties, so code holding only this
	/// interface cannot reach them. Its dispatch ids match PumpMonitor___v0 member for member.
	/// </summary>
	[ComImport]
	[Guid("B1B965C0-D018-467A-BD66-B67E00A66616")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	public interface _PumpMonitor
	{
		[DispId(1745027085)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		bool get_CommPort([In] short mintCommPort = 1);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027084)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_ADC([In] Pump913drv.Sensor mSensor = Pump913drv.Sensor.snMain, [In] Pump913drv.Result Desired = Pump913drv.Result.rsTemprature);

		[DispId(1745027083)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_Preset([In] prRequest presetrequest = prRequest.reVesselWarning, [In] prResult presetresult = prResult.prcold);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027082)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_PumpTimer([In] Pump913drv.TimeRequest req = Pump913drv.TimeRequest.trOnTime);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1745027081)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_PumpRegister([In] regRequest req = regRequest.regPumpStatus);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027080)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_PumpPort([In] prPort req = prPort.ppC, [In] prDirection dir = prDirection.pdOut);

		[DispId(1745027078)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		bool get_SetTimer([In] short mintTime);

		[DispId(1745027077)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool get_Setpumpheightcalibrate([In] short heightcalibrate);

		[DispId(1745027076)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool get_Setafvoerlengtecalibrate([In] short lengthcalibrate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1745027075)]
		[SpecialName]
		bool get_PumpWrite([In][MarshalAs(UnmanagedType.BStr)] string sendCommand);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027074)]
		bool get_RS232Set([In] Pump913drv.RScon Register = Pump913drv.RScon.rscControl, [In] short value = 0);

		[DispId(1745027073)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_RS232Get([In] Pump913drv.RScon Registerr = Pump913drv.RScon.rscFlow);

		[DispId(1610809368)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void setfastpol([In][Out] ref int value);

		[DispId(1610809369)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void setpol([In][Out] ref int value);

		[DispId(1610809370)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void setslowpol([In][Out] ref int value);

		[DispId(1745027072)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool get_SetDebug([In] bool debugon);

		[DispId(1610809371)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void mPumpReady([In][Out] ref prCommand mCommand, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string mPumpCommand, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string mBuffer);
	}

	/// <summary>
	/// Unit selector for get_ADC. Numbering starts at 1, so rsInt is 2, rsTemprature 6 and
	/// rsTempratureF 10, and these integers are what the COM side receives.
	/// </summary>
	[Guid("518ED4FE-DAD3-4BEF-89AF-3DBEE0ECCEFD")]
	public enum Result
	{
		rsHex = 1,
		rsInt,
		rsVolt,
		rsPercent,
		rsResistance,
		rsTemprature,
		rsMbar,
		rskPa,
		rsPsi,
		rsTempratureF
	}

	/// <summary>
	/// Numbered from 0, so the get_PumpTimer default trOnTime passes 0.
	/// </summary>
	[Guid("15FD000D-00AC-4F64-8DDF-EA8C460E2511")]
	public enum TimeRequest
	{
		trOnTime,
		trTimerCurrent,
		trTimerPreset,
		trEETimerPreset
	}

	/// <summary>
	/// Sensor index counted from 0: snVessel is 0, snMain 3 and snFlowistig 13. Reordering members
	/// would change which sensor a call selects.
	/// </summary>
	[Guid("CE6689F5-9740-4CE2-B170-8DE695E978C2")]
	public enum Sensor
	{
		snVessel,
		snTMB,
		snextra,
		snMain,
		snPressure,
		snExternAnalog,
		snFlowSetpoint,
		snTempSetpoint,
		snPower,
		snExttempsetvalue,
		snFlowgewenst,
		snTEMcomp,
		snPresINT,
		snFlowistig
	}

	/// <summary>
	/// Register selector for get_RS232Set and get_RS232Get, counted from 0. get_RS232Set defaults
	/// to rscControl (2) and get_RS232Get to rscFlow (1).
	/// </summary>
	[Guid("1511A091-50BE-40A5-B09A-96B819496932")]
	public enum RScon
	{
		rscTemprature,
		rscFlow,
		rscControl,
		rscTempInt,
		rscTempratureINT
	}

	/// <summary>
	/// Coclass wrapper: creating it activates the COM class with this Guid, and the runtime
	/// dispatches each extern InternalCall member to that object. ComSourceInterfaces names
	/// __PumpMonitor as the outgoing interface that carries PumpReady callbacks.
	/// </summary>
	[Guid("CDD1E299-EA5F-4C72-BAC6-48DC41E6042F")]
	[ComImport]
	[ComSourceInterfaces("Pump913drv.__PumpMonitor\0\0")]
	[ClassInterface(ClassInterfaceType.None)]
	public class PumpMonitorClass : _PumpMonitor, PumpMonitor, __PumpMonitor_Event
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027085)]
		public virtual extern bool get_CommPort([In] short mintCommPort = 1);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027084)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_ADC([In] Sensor mSensor = Sensor.snMain, [In] Result Desired = Result.rsTemprature);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027083)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_Preset([In] prRequest presetrequest = prRequest.reVesselWarning, [In] prResult presetresult = prResult.prcold);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027082)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_PumpTimer([In] TimeRequest req = TimeRequest.trOnTime);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027081)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_PumpRegister([In] regRequest req = regRequest.regPumpStatus);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027080)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_PumpPort([In] prPort req = prPort.ppC, [In] prDirection dir = prDirection.pdOut);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027078)]
		public virtual extern bool get_SetTimer([In] short mintTime);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027077)]
		public virtual extern bool get_Setpumpheightcalibrate([In] short heightcalibrate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027076)]
		public virtual extern bool get_Setafvoerlengtecalibrate([In] short lengthcalibrate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027075)]
		public virtual extern bool get_PumpWrite([In][MarshalAs(UnmanagedType.BStr)] string sendCommand);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027074)]
		public virtual extern bool get_RS232Set([In] RScon Register = RScon.rscControl, [In] short value = 0);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027073)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_RS232Get([In] RScon Registerr = RScon.rscFlow);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809368)]
		public virtual extern void setfastpol([In][Out] ref int value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809369)]
		public virtual extern void setpol([In][Out] ref int value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809370)]
		public virtual extern void setslowpol([In][Out] ref int value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1745027072)]
		public virtual extern bool get_SetDebug([In] bool debugon);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809371)]
		public virtual extern void mPumpReady([In][Out] ref prCommand mCommand, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string mPumpCommand, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string mBuffer);

		[DispId(1073938441)]
		public virtual extern object mwtmrFastPoll
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			[DispId(1073938441)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1073938441)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		[IndexerName("DrvSerialNumber")]
		[DispId(1745027087)]
		public virtual extern object this[[In][MarshalAs(UnmanagedType.BStr)] string mSerialNumber = "00000000"] { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)] [DispId(1745027087)] get; }

		[DispId(1745027086)]
		public virtual extern object PumpSerialNumber
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Struct)]
			[DispId(1745027086)]
			get;
		}

		[DispId(1745027079)]
		public virtual extern string PumpInfo
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			[DispId(1745027079)]
			get;
		}

		/// <summary>
		/// Handlers take the same three by-ref arguments as mPumpReady, so a handler can change
		/// values the COM caller sees afterwards.
		/// </summary>
		public virtual extern event __PumpMonitor_PumpReadyEventHandler PumpReady;
	}

	/// <summary>
	/// One sink per subscribed handler. It is passed to IConnectionPoint.Advise, so the COM object
	/// calls its PumpReady method, which forwards to the stored delegate.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class __PumpMonitor_SinkHelper : __PumpMonitor
	{
		/// <summary>
		/// Set by add_PumpReady only after Advise returns. remove_PumpReady compares it with Equals
		/// to find the sink to drop.
		/// </summary>
		public __PumpMonitor_PumpReadyEventHandler m_PumpReadyDelegate;

		/// <summary>
		/// Cookie returned by Advise. remove_PumpReady passes it to Unadvise, so it must stay
		/// unchanged after registration.
		/// </summary>
		public int m_dwCookie;

		public void PumpReady(ref prCommand command, ref string pumpCommand, ref string buffer)
		{
			// Covers a callback that arrives between Advise and the delegate assignment in
			// add_PumpReady.
			if (this.m_PumpReadyDelegate != null)
			{
				this.m_PumpReadyDelegate(ref command, ref pumpCommand, ref buffer);
			}
		}

		internal __PumpMonitor_SinkHelper()
		{
			this.m_dwCookie = 0;
			m_PumpReadyDelegate = null;
		}
	}

	internal sealed partial class __PumpMonitor_EventProvider : __PumpMonitor_Event, IDisposable
	{
		/// <summary>
		/// The RCW cast in the constructor. It is the only source of the connection point, which
		/// Init looks up lazily.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Null until the first add_PumpReady and again after the last handler is removed. That
		/// null state is what makes add_PumpReady call Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Keeps every live sink helper reachable so its delegate can be matched on removal. Init
		/// recreates it, and it is set to null together with the connection point.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;

		private void Init()
		{
			// The event interface's Guid selects which connection point the COM object hands back.
			Guid guid = typeof(__PumpMonitor).GUID;
			this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out this.m_ConnectionPoint);
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void add_PumpReady(__PumpMonitor_PumpReadyEventHandler handler)
		{
			// Locking on the provider serializes add and remove, so Init runs once per
			// connection-point lifetime and the list never changes concurrently.
			lock (this)
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				// Each subscription gets its own sink and cookie, so adding the same handler twice
				// yields two registrations and two callbacks per event.
				__PumpMonitor_SinkHelper sinkHelper = new __PumpMonitor_SinkHelper();
				// Advise runs before the delegate is stored and before the list add. If Advise
				// throws, the helper is never added to the list.
				this.m_ConnectionPoint.Advise(sinkHelper, out sinkHelper.m_dwCookie);
				sinkHelper.m_PumpReadyDelegate = handler;
				this.m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		public void remove_PumpReady(__PumpMonitor_PumpReadyEventHandler handler)
		{
			lock (this)
			{
				if (this.m_aEventSinkHelpers != null)
				{
					// count is taken before RemoveAt, so count <= 1 below means the list has just
					// become empty. The break right after the removal keeps the stale count from
					// being used as an index.
					int count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__PumpMonitor_SinkHelper sinkHelper = (__PumpMonitor_SinkHelper)this.m_aEventSinkHelpers[i];
						// Only the first matching sink is removed, so a handler subscribed twice
						// needs two removals.
						if (sinkHelper.m_PumpReadyDelegate != null && sinkHelper.m_PumpReadyDelegate.Equals(handler))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// Example: with one handler, count is 1. After its Unadvise the
							// connection point is released and both fields return to null, so the
							// next add_PumpReady calls Init again.
							if (count <= 1)
							{
								Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		public __PumpMonitor_EventProvider(object RCWObj)
		{
			// RCWObj must wrap a COM object that implements IConnectionPointContainer. Otherwise
			// the cast throws InvalidCastException here rather than at first subscription.
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)RCWObj;
		}

		public void Dispose()
		{
			// Finds the nonpublic instance Finalize method by reflection on this type and runs it
			// directly. SuppressFinalize then stops the garbage collector from running it a second
			// time.
			typeof(__PumpMonitor_EventProvider).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}
