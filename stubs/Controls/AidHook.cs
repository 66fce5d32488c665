// Stand-in for the Renvinia keyboard hook control RenviniaXAidHook (outside code, not to be had):
// the key map the emulator sends AIDs by ("key=AID" lines, kept in the user's config folder), and
// OnAidKey, which asks the advised sinks whether the program swallows an AID.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using Quadator;

namespace ControlStubs
{
	[Guid("6ECC431D-AD1F-4286-92A1-7DFC3DAD0BA4")]
	public class AidHook : IRenviniaXAidHook, IConnectionPointContainer
	{
		/// <summary>
		/// Enter, Escape (Clear), PageUp, PageDown, F1-F12 as PF1-PF12 and Shift+F1-F12 as PF13-PF24.
		/// </summary>
		public static readonly string DefaultKeyMap = string.Join("\n", new[] { "Enter=ENTER", "Escape=CLEAR", "PageUp=PGUP", "PageDown=PGDOWN" }
			.Concat(Enumerable.Range(1, 24).Select(i => (i > 12 ? "Shift+F" + (i - 12) : "F" + i) + "=PF" + i)));

		private readonly Events<IRenviniaXAidHookEvents> events;
		private readonly Profiles store = new Profiles { Kind = "keyboards" };
		private Dictionary<Keys, string> map;
		private string keyMap;

		public AidHook()
		{
			events = new Events<IRenviniaXAidHookEvents>(this);
			KeyMap = store.Load("", "Keys") ?? DefaultKeyMap;
		}

		/// <summary>
		/// One "key=AID" a line; a key is a Keys name with modifiers before it, as in Shift+F1. A later
		/// line for a key wins; a line whose key is no key name is left out.
		/// </summary>
		public string KeyMap
		{
			get => keyMap;
			set
			{
				map = new Dictionary<Keys, string>();
				foreach (string[] p in value.Split('\n').Where(l => l.Contains("=")).Select(l => l.Split('=')))
					if (p[0].Split('+').Aggregate((Keys?)Keys.None, (k, name) => k != null && Enum.TryParse(name.Trim(), true, out Keys part) ? k | part : null) is Keys key)
						map[key] = p[1].Trim();
				keyMap = value;
			}
		}

		/// <summary>
		/// The AID the key sends, or null.
		/// </summary>
		public string Aid(Keys key) => map.TryGetValue(key, out string aid) ? aid : null;

		/// <summary>
		/// True when a sink swallows the AID.
		/// </summary>
		public bool OnAidKey(string name)
		{
			bool swallowed = false;
			events.Raise(s => swallowed |= s.OnAidKey(name));
			return swallowed;
		}

		/// <summary>
		/// The key map editor; the map is kept for the next start.
		/// </summary>
		public void ShowEditor()
		{
			string[] values = Prompt.Ask("Keyboard", new[] { "Key=AID" }, KeyMap);
			if (values == null)
				return;
			KeyMap = values[0];
			store.Save("", "Keys", KeyMap);
		}

		public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) => ppCP = events.Find(riid);

		public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();

		// Members no program calls.
		public bool ClassNameIs(string Name) => throw new NotSupportedException();
		public void AboutBox() => throw new NotSupportedException();
		public int GetControlHandle() => throw new NotSupportedException();
		public object AsVariant() => throw new NotSupportedException();
		public void SetControlHandle(int Value) => throw new NotSupportedException();
		public bool Active { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string KbdFile { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public RENVINIAKbdKind KbdKind { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public object Mapping5250 { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public object Mapping3270 { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public object ProfilesControl { set => throw new NotSupportedException(); }
		public string Profile { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public int HWND { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string SubKey { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
	}
}
