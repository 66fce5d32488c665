// Stand-in for the Renvinia control RenviniaXSync (outside code, not to be had): it waits on the
// session set as TelnetControl (for the connection, a screen, the keyboard unlock, a text on the
// screen, the host's answer) and types keys through it, pumping the window messages while it waits.
// A TimeOut of 0 or less waits up to EmptyScreenDelay milliseconds. Each step goes to the trace
// control, when one is set.
using System;
using System.Diagnostics;
using System.Linq;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using Quadator;

namespace ControlStubs
{
	[Guid("1AACA552-8FC5-11D4-B80B-000021482A7C")]
	public class RenviniaXSync : IRenviniaXSync
	{
		private Session session;
		private object traceControl;

		public object TelnetControl { set => session = Wrapped.Behind(value) as Session; }

		/// <summary>
		/// What was set (the trace wrapper); the steps go to the stand-in behind it.
		/// </summary>
		public object TraceControl
		{
			get => traceControl;
			set => traceControl = value;
		}

		public int EmptyScreenDelay { get; set; } = 5000;

		/// <summary>
		/// True once connected; false at the time-out, or at once when the session's last attempt
		/// failed (it is not connected and holds an error).
		/// </summary>
		public bool WaitForConnect(int TimeOut = -1) =>
			Step("WaitForConnect", Until(TimeOut, () => Connected() || (session != null && session.LastErrMsg != "")) && Connected());

		public bool WaitForScreen(int TimeOut = -1) => Step("WaitForScreen", Until(TimeOut, () => Connected() && session.HostFields.Count > 0));

		public bool WaitForUnlock(int TimeOut = -1) => Step("WaitForUnlock", Until(TimeOut, Answered));

		/// <summary>
		/// True once the text shows anywhere on the session's current screen.
		/// </summary>
		public bool WaitFor(string Value, int TimeOut = -1) =>
			Step($"WaitFor \"{Value}\"", Until(TimeOut, () => Connected() && Enumerable.Range(1, session.Rows).Any(row => session.get_ScreenRow(row).Contains(Value))));

		/// <summary>
		/// Waits for the host's answer: the session is connected and the keyboard unlocked.
		/// </summary>
		public bool Wait(int TimeOut = -1) => Step("Wait", Until(TimeOut, Answered));

		/// <summary>
		/// The session's SendKeys; @W waits for the host's answer.
		/// </summary>
		public void SendKeys(string Keys)
		{
			Note($"Sync SendKeys \"{Keys}\"");
			int start = 0;
			for (int i = 0; i < Keys.Length - 1; i++)
			{
				if (Keys[i] != '@')
					continue;
				if (Keys[i + 1] == 'W')
				{
					Telnet().SendKeys(Keys.Substring(start, i - start));
					Wait(0);
					start = i + 2;
				}
				i++;
			}
			if (start < Keys.Length)
				Telnet().SendKeys(Keys.Substring(start));
		}

		public bool Connect(int TimeOut = -1)
		{
			Telnet().Connect();
			return WaitForConnect(TimeOut);
		}

		public bool Disconnect(int TimeOut = -1)
		{
			Telnet().Disconnect();
			return Step("Disconnect", !Connected());
		}

		public void AboutBox()
		{
			MessageBox.Show("Renvinia sync control (stand-in for this machine)", "About");
		}

		private Session Telnet() => session ?? throw new InvalidOperationException("TelnetControl is not set");

		private bool Connected() => session != null && session.IsConnected();

		private bool Answered() => Connected() && !session.IsLocked;

		private bool Until(int timeOut, Func<bool> done)
		{
			var clock = Stopwatch.StartNew();
			int limit = timeOut > 0 ? timeOut : EmptyScreenDelay;
			while (!done())
			{
				if (clock.ElapsedMilliseconds >= limit)
					return false;
				Application.DoEvents();
				Thread.Sleep(10);
			}
			return true;
		}

		private bool Step(string what, bool result)
		{
			Note($"Sync {what}: {result}");
			return result;
		}

		private void Note(string msg) => (Wrapped.Behind(traceControl) as IRenviniaXTrace)?.Trace(msg);

		// Members no program calls.
		public bool IsConnected() => throw new NotSupportedException();
		public bool WaitForNewUnlock(int TimeOut = -1) => throw new NotSupportedException();
		public bool WaitForNewScreen(int TimeOut = -1) => throw new NotSupportedException();
		public bool WaitForDisconnect(int TimeOut = -1) => throw new NotSupportedException();
		public int GetControlHandle() => throw new NotSupportedException();
		public object AsVariant() => throw new NotSupportedException();
		public bool WaitForStartDoc(int TimeOut = -1) => throw new NotSupportedException();
		public bool WaitForEndDoc(int TimeOut = -1) => throw new NotSupportedException();
		public bool WaitForData(int TimeOut = -1) => throw new NotSupportedException();
		public void SetControlHandle(int Value) => throw new NotSupportedException();
	}
}
