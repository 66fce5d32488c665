// Stand-in for the Renvinia file-transfer control RenviniaXIndFile (outside code, not to be had):
// asks for the PC file and the host file, moves the file over the session's host connection with
// the host's PUT / GET, and raises OnRunning, OnUpdateLength and OnComplete, or OnAborting when it
// fails. The last files of each direction are kept in its profiles control.
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using Quadator;

namespace ControlStubs
{
	[Guid("CACEA8D1-C251-4534-BB7A-2F1BF789F6D8")]
	public class IndFile : IRenviniaXIndFile, IConnectionPointContainer
	{
		private readonly Events<IRenviniaXIndFileEvents> events;
		private Profiles profiles;
		private Session session;

		public IndFile()
		{
			events = new Events<IRenviniaXIndFileEvents>(this);
		}

		public object ProfilesControl
		{
			set
			{
				profiles = (Profiles)Wrapped.Behind(value);
				profiles.Kind = "transfers";
			}
		}

		public object TelnetControl { set => session = (Session)Wrapped.Behind(value); }

		/// <summary>
		/// Puts the PC file into the host's store under the host file name.
		/// </summary>
		public void Send() => Transfer("Send", (pc, host) => Answer("PUT " + host + " " + Convert.ToBase64String(File.ReadAllBytes(pc))));

		/// <summary>
		/// Brings the host file back into the PC file.
		/// </summary>
		public void Receive() => Transfer("Receive", (pc, host) => File.WriteAllBytes(pc, Convert.FromBase64String(Answer("GET " + host))));

		private void Transfer(string direction, Action<string, string> move)
		{
			string[] last = profiles?.Load(session.SubKey, direction)?.Split('\n') ?? new[] { "", "" };
			string[] files = Prompt.Ask(direction + " file", new[] { "PC file", "Host file" }, last[0], last[1]);
			if (files == null)
				return;
			profiles?.Save(session.SubKey, direction, files[0] + "\n" + files[1]);
			events.Raise(s => s.OnRunning());
			try
			{
				move(files[0], files[1]);
			}
			catch (Exception)
			{
				events.Raise(s => s.OnAborting());
				return;
			}
			events.Raise(s => s.OnUpdateLength());
			events.Raise(s => s.OnComplete());
		}

		/// <summary>
		/// The base64 of the host's FILE answer; an ERROR answer throws with its text.
		/// </summary>
		private string Answer(string request)
		{
			string[] answer = session.Transfer(request).Split(new[] { ' ' }, 2);
			if (answer[0] != "FILE")
				throw new IOException(answer.Length > 1 ? answer[1] : answer[0]);
			return answer.Length > 1 ? answer[1] : "";
		}

		public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) => ppCP = events.Find(riid);

		public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();

		public void AboutBox() => throw new NotSupportedException();
	}
}
