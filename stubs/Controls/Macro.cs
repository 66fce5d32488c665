// Stand-in for the Renvinia macro control RenviniaXMacro (outside code, not to be had): records
// the AIDs and fields that go from the session to the host, keeps them by name in its profiles
// control (or a store of its own under the user's config folder) and plays them back.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using Quadator;

namespace ControlStubs
{
	[Guid("05881966-3DF0-4D57-8244-D16125E7A41A")]
	public class Macro : IRenviniaXMacro, IConnectionPointContainer
	{
		private readonly Events<IRenviniaXMacroEvents> events;
		private Profiles store = new Profiles { Kind = "macros" };
		private Session session;
		private List<string> recording;

		public Macro()
		{
			events = new Events<IRenviniaXMacroEvents>(this);
		}

		public object ProfilesControl
		{
			set
			{
				store = (Profiles)Wrapped.Behind(value);
				store.Kind = "macros";
			}
		}

		public object TelnetControl
		{
			set
			{
				session = (Session)Wrapped.Behind(value);
				session.Traffic += line =>
				{
					if (recording != null && (line.StartsWith("> AID ") || line.StartsWith("> FIELD ") || line == "> END"))
						recording.Add(line.Substring(2));
				};
			}
		}

		public void StartRecording()
		{
			recording = new List<string>();
			events.Raise(s => s.OnStartRecording());
		}

		/// <summary>
		/// Saves what was recorded under the name; without a recording there is nothing to save, and
		/// without a name the recording ends unsaved.
		/// </summary>
		public void StopRecording(string Value)
		{
			if (recording == null)
				return;
			if (!string.IsNullOrEmpty(Value))
				store.Save(session.SubKey, Value, string.Join("\n", recording));
			recording = null;
			events.Raise(s => s.OnStopRecording());
		}

		/// <summary>
		/// Sends each recorded AID again, with its fields' text and its cursor, on the screens the host shows now;
		/// a field the screen lacks is skipped. A name with no macro plays nothing.
		/// </summary>
		public void StartPlaying(string Value)
		{
			string macro = store.Load(session.SubKey, Value);
			if (macro == null)
				return;
			events.Raise(s => s.OnStartPlaying());
			try
			{
				string[] aid = null;
				foreach (string line in macro.Split('\n'))
				{
					string[] part = line.Split(new[] { ' ' }, 4);
					if (part[0] == "AID")
						aid = part;
					else if (part[0] == "FIELD")
						try
						{
							session.HostFields.get_Items($"R{part[1]}C{part[2]}").Data = part.Length > 3 ? part[3] : "";
						}
						catch (ArgumentException)
						{
							// No field there on this screen.
						}
					else if (part[0] == "END")
					{
						session.EditFields.CursorPos = (int.Parse(aid[2]) - 1) * session.Cols + int.Parse(aid[3]) - 1;
						session.SendAid(aid[1]);
					}
				}
			}
			finally
			{
				events.Raise(s => s.OnStopPlaying());
			}
		}

		public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) => ppCP = events.Find(riid);

		public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();

		// Members no program calls.
		public string AutoStartMacro { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public RENVINIAMacroState State => throw new NotSupportedException();
		public string MacroName { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string SubKey { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public void SetControlHandle(int Value) => throw new NotSupportedException();
		public int GetControlHandle() => throw new NotSupportedException();
		public object AsVariant() => throw new NotSupportedException();
		public void StopPlaying() => throw new NotSupportedException();
		public void AboutBox() => throw new NotSupportedException();
	}
}
