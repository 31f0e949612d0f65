/*
 * Tests that the event provider advises one sink per PumpReady handler through the container's
 * connection point, routes a call on a sink only to its own handler, and unadvises by cookie on
 * removal and on Dispose. The test class itself plays the driver, recording each advised sink and
 * each unadvised cookie.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using Xunit;

namespace Pump913drv.Tests
{
	/// <summary>
	/// The test is the driver's IConnectionPointContainer and its one connection point, and keeps
	/// the sinks it is advised by cookie.
	/// </summary>
	public class EventProviderTests : IConnectionPointContainer, IConnectionPoint
	{
		private readonly Dictionary<int, object> advised = new Dictionary<int, object>();
		private readonly List<int> unadvised = new List<int>();
		private Guid foundFor;

		void IConnectionPointContainer.FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
		{
			foundFor = riid;
			ppCP = this;
		}

		void IConnectionPoint.Advise(object pUnkSink, out int pdwCookie)
		{
			// Cookies start at 100 and rise with each advise, so the first handler's sink gets 100
			// and the second's 101; entries are never removed, so no cookie repeats.
			pdwCookie = 100 + advised.Count;
			advised.Add(pdwCookie, pUnkSink);
		}

		void IConnectionPoint.Unadvise(int dwCookie) => unadvised.Add(dwCookie);

		[Fact]
		public void PumpReadyReachesEachHandlerThroughItsOwnSinkUntilRemovedOrDisposed()
		{
			var provider = new __PumpMonitor_EventProvider(this);
			var calls = new List<string>();
			__PumpMonitor_PumpReadyEventHandler first = (ref prCommand c, ref string p, ref string b) => calls.Add("first " + c + " " + p + " " + b);
			__PumpMonitor_PumpReadyEventHandler second = (ref prCommand c, ref string p, ref string b) => calls.Add("second " + c);

			((__PumpMonitor_Event)provider).PumpReady += first;
			((__PumpMonitor_Event)provider).PumpReady += second;
			Assert.Equal(typeof(__PumpMonitor).GUID, foundFor);

			prCommand command = prCommand.prMbar;
			string pumpCommand = "prMbar", buffer = "12";
			((__PumpMonitor)advised[100]).PumpReady(ref command, ref pumpCommand, ref buffer);
			// Calling the sink held under cookie 100 reaches only the first handler, not the
			// second.
			Assert.Equal(new[] { "first prMbar prMbar 12" }, calls);

			((__PumpMonitor_Event)provider).PumpReady -= first;
			Assert.Equal(new[] { 100 }, unadvised);

			provider.Dispose();
			// Dispose is expected to unadvise only the sink still listed, cookie 101, because 100
			// was already unadvised on removal.
			Assert.Equal(new[] { 100, 101 }, unadvised);
		}

		void IConnectionPointContainer.EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();
		void IConnectionPoint.GetConnectionInterface(out Guid pIID) => throw new NotSupportedException();
		void IConnectionPoint.GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => throw new NotSupportedException();
		void IConnectionPoint.EnumConnections(out IEnumConnections ppEnum) => throw new NotSupportedException();
	}
}
