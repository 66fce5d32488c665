// Stand-in for the Renvinia session controls RENVINIA5250X and RENVINIA3270X (outside code, not to
// be had). One class body serves both. It does the client's real work over the host stand-in's
// line protocol (see DESIGN.md): connects, reads screens into fields, tracks the cursor, types
// keys and sends AIDs with the modified fields. I/O is synchronous on the caller's thread; the
// events go to the advised sinks in the order a session raises them.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Text;
using System.Windows.Forms;
using Quadator;

namespace ControlStubs
{
	[Guid("08E09611-5C08-4813-86D4-7A8B1C5A5F67")]
	public class Session5250 : Session
	{
	}

	[Guid("B2115E9A-AA45-4FC6-9220-A4E6BF6A1F5F")]
	public class Session3270 : Session
	{
	}

	public abstract class Session : ITNB5250X, ITNB3270X, IConnectionPointContainer, IDisposable
	{
		/// <summary>
		/// The setting that points host names at this machine: "name=127.0.0.1:port;...".
		/// </summary>
		public const string HostsVariable = "RENVINIA_HOSTS";

		private readonly Events<ITNBXEvents> events;
		private TcpClient client;
		private StreamReader reader;
		private StreamWriter writer;
		private List<Field> fields = new List<Field>();
		private int cursor;

		protected Session()
		{
			events = new Events<ITNBXEvents>(this);
		}

		/// <summary>
		/// Each line that goes to the host ("> ") or comes from it ("< "), for the trace.
		/// </summary>
		public event Action<string> Traffic;

		public string Host { get; set; } = "";
		public int Port { get; set; } = 23;
		public string ConversionTable { get; set; } = "";
		public string ConnectionName { get; set; } = "";
		public string SubKey { get; set; } = "";
		public string LastErrMsg { get; private set; } = "";
		public TNBXSS SessionState { get; private set; }
		public bool IsLocked { get; private set; }
		public int Rows { get; private set; } = 24;
		public int Cols { get; private set; } = 80;
		public object ProfilesControl
		{
			set
			{
				Profiles = Wrapped.Behind(value);
				((ControlStubs.Profiles)Profiles).Kind = "connections";
			}
		}
		public object Profiles { get; private set; }
		public TNBXFields HostFields => new Fields(this, fields);
		public TNBXFields EditFields => new Fields(this, fields.Where(f => f.Editable).ToList());

		/// <summary>
		/// Setting it sends that AID; akNoOp sends nothing.
		/// </summary>
		public TNBXAID AidKey
		{
			get => TNBXAID.akNoOp;
			set
			{
				if (value != TNBXAID.akNoOp)
					SendAid(value.ToString().Substring(2));
			}
		}

		public bool IsConnected() => client != null;

		public void Connect()
		{
			if (IsConnected())
				return;
			try
			{
				// The connection named ConnectionName, when the profiles control keeps it, gives host and port.
				string[] saved = ConnectionName == "" ? null : (Profiles as ControlStubs.Profiles)?.Load(SubKey, ConnectionName)?.Split('\n');
				if (saved != null)
				{
					Host = saved[0];
					Port = int.Parse(saved[1]);
				}
				string host = Host;
				int port = Port;
				Resolve(ref host, ref port);
				client = new TcpClient();
				if (!client.ConnectAsync(host, port).Wait(10000))
					throw new IOException($"No answer from {Host}:{Port}");
				NetworkStream stream = client.GetStream();
				stream.ReadTimeout = 30000;
				reader = new StreamReader(stream, new UTF8Encoding(false));
				writer = new StreamWriter(stream, new UTF8Encoding(false)) { NewLine = "\n", AutoFlush = true };
				ReadScreen();
			}
			catch (Exception ex)
			{
				LastErrMsg = (ex as AggregateException)?.InnerException?.Message ?? ex.Message;
				Close();
				events.Raise(s => s.OnConnectionFail());
				return;
			}
			LastErrMsg = "";
			SessionState = TNBXSS.ssLuLu;
			events.Raise(s => s.OnConnect());
			events.Raise(s => s.OnSessionState());
			ShowScreen();
		}

		public void Disconnect()
		{
			if (!IsConnected())
				return;
			Close();
			events.Raise(s => s.OnSessionState());
			events.Raise(s => s.OnDisconnect());
		}

		/// <summary>
		/// Sends the AID with the modified editable fields and waits for the host's next screen.
		/// </summary>
		public void SendAid(string Value)
		{
			if (!IsConnected())
				throw new InvalidOperationException("Not connected to a host");
			events.Raise(s => s.OnSendAid());
			IsLocked = true;
			events.Raise(s => s.OnSystemLock());
			try
			{
				Write($"AID {Value.ToUpperInvariant()} {cursor / Cols + 1} {cursor % Cols + 1}");
				foreach (Field field in fields.Where(f => f.Editable && f.Modified))
					Write($"FIELD {field.Row} {field.Col} {field.Data}");
				Write("END");
				ReadScreen();
			}
			catch (IOException ex)
			{
				// The host closed the session (a sign-off) or stopped answering: the lock ends with it.
				LastErrMsg = ex.Message;
				IsLocked = false;
				events.Raise(s => s.OnSystemUnLock());
				Disconnect();
				return;
			}
			ShowScreen();
		}

		/// <summary>
		/// Types the text at the cursor. @E Enter, @C Clear, @1..@9 PF1-9, @a..@o PF10-24, @T tab,
		/// @@ an @; an unknown mnemonic is skipped.
		/// </summary>
		public void SendKeys(string DataString)
		{
			for (int i = 0; i < DataString.Length && IsConnected(); i++)
			{
				char c = DataString[i];
				if (c != '@' || i + 1 == DataString.Length)
				{
					TypeChar(c);
					continue;
				}
				char key = DataString[++i];
				if (key == '@')
					TypeChar('@');
				else if (key == 'T')
					Tab();
				else if (key == 'E')
					SendAid("ENTER");
				else if (key == 'C')
					SendAid("CLEAR");
				else if (key >= '1' && key <= '9')
					SendAid("PF" + (key - '0'));
				else if (key >= 'a' && key <= 'o')
					SendAid("PF" + (key - 'a' + 10));
			}
		}

		/// <summary>
		/// Row Index (from 1) of the screen as the fields show it.
		/// </summary>
		public string get_ScreenRow(int Index)
		{
			var row = new StringBuilder(new string(' ', Cols));
			foreach (Field field in fields.Where(f => f.Row == Index && f.Visible))
			{
				string text = field.Data.Length > Cols - field.Col + 1 ? field.Data.Substring(0, Cols - field.Col + 1) : field.Data;
				row.Remove(field.Col - 1, text.Length).Insert(field.Col - 1, text);
			}
			return row.ToString();
		}

		/// <summary>
		/// The connection editor: name, host and port, saved under the name in the profiles control.
		/// The saved connection becomes the current one.
		/// </summary>
		public void ShowEditor(int HandleParent = 0)
		{
			string[] values = Prompt.Ask("Connection", new[] { "Name", "Host", "Port" }, ConnectionName, Host, Port.ToString());
			if (values == null || values[0] == "" || !int.TryParse(values[2], out int port))
				return;
			(Profiles as ControlStubs.Profiles)?.Save(SubKey, values[0], values[1] + "\n" + port);
			ConnectionName = values[0];
			Host = values[1];
			Port = port;
		}

		/// <summary>
		/// A file-transfer request (PUT or GET) and the host's one-line answer (FILE base64 or ERROR text).
		/// </summary>
		public string Transfer(string request)
		{
			if (!IsConnected())
				throw new InvalidOperationException("Not connected to a host");
			Write(request);
			return Read();
		}

		public void AboutBox()
		{
			MessageBox.Show("Renvinia session control (stand-in for this machine)\nHost: " + Host, "About");
		}

		public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) => ppCP = events.Find(riid);

		public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();

		public void Dispose() => Close();

		private static void Resolve(ref string host, ref int port)
		{
			foreach (string entry in (Environment.GetEnvironmentVariable(HostsVariable) ?? "").Split(';'))
			{
				string[] pair = entry.Split('=');
				if (pair.Length == 2 && string.Equals(pair[0].Trim(), host, StringComparison.OrdinalIgnoreCase))
				{
					string[] address = pair[1].Trim().Split(':');
					host = address[0];
					if (address.Length > 1)
						port = int.Parse(address[1]);
				}
			}
		}

		private void Write(string line)
		{
			Traffic?.Invoke("> " + line);
			writer.WriteLine(line);
		}

		private string Read()
		{
			string line = reader.ReadLine() ?? throw new IOException("The host closed the session");
			Traffic?.Invoke("< " + line);
			return line;
		}

		/// <summary>
		/// SCREEN rows cols cursorRow cursorCol, FIELD row col len flags color text lines, END.
		/// </summary>
		private void ReadScreen()
		{
			string[] head = Read().Split(' ');
			if (head[0] != "SCREEN")
				throw new IOException(string.Join(" ", head));
			Rows = int.Parse(head[1]);
			Cols = int.Parse(head[2]);
			var screen = new List<Field>();
			for (string line = Read(); line != "END"; line = Read())
			{
				string[] part = line.Split(new[] { ' ' }, 7);
				screen.Add(new Field(int.Parse(part[1]), int.Parse(part[2]), (int.Parse(part[1]) - 1) * Cols + int.Parse(part[2]) - 1,
					int.Parse(part[3]), part[4], int.Parse(part[5]), part.Length > 6 ? part[6] : ""));
			}
			fields = screen;
			cursor = (int.Parse(head[3]) - 1) * Cols + int.Parse(head[4]) - 1;
		}

		private void ShowScreen()
		{
			events.Raise(s => s.OnScreenChange());
			IsLocked = false;
			events.Raise(s => s.OnSystemUnLock());
		}

		private void Close()
		{
			client?.Close();
			client = null;
			fields = new List<Field>();
			SessionState = TNBXSS.ssNoSession;
			IsLocked = false;
		}

		private Field FieldAt(int pos) => fields.FirstOrDefault(f => f.Editable && f.Pos <= pos && pos < f.Pos + f.Len);

		private void TypeChar(char c)
		{
			Field field = FieldAt(cursor);
			if (field == null)
				return;
			int offset = cursor - field.Pos;
			string data = field.Data.PadRight(offset + 1);
			field.Data = data.Substring(0, offset) + c + data.Substring(offset + 1);
			cursor++;
			if (cursor == field.Pos + field.Len)
				Tab();
		}

		private void Tab()
		{
			Field next = fields.Where(f => f.Editable).OrderBy(f => f.Pos).FirstOrDefault(f => f.Pos > cursor)
				?? fields.Where(f => f.Editable).OrderBy(f => f.Pos).FirstOrDefault();
			if (next != null)
				cursor = next.Pos;
		}

		private sealed class Fields : TNBXFields
		{
			private readonly Session session;
			private readonly List<Field> list;

			public Fields(Session session, List<Field> list)
			{
				this.session = session;
				this.list = list;
			}

			public int Count => list.Count;

			public int CursorPos
			{
				get => session.cursor;
				set => session.cursor = value;
			}

			/// <summary>
			/// A number counts from 0; "R10C2" is the field at row 10, column 2.
			/// </summary>
			public TNBXField get_Items(object Index)
			{
				if (Index is string name && name.StartsWith("R", StringComparison.OrdinalIgnoreCase))
				{
					string[] rc = name.Substring(1).ToUpperInvariant().Split('C');
					int row = int.Parse(rc[0]), col = int.Parse(rc[1]);
					return list.FirstOrDefault(f => f.Row == row && f.Col <= col && col < f.Col + Math.Max(f.Len, 1))
						?? throw new ArgumentException("No field at " + name);
				}
				return list[Convert.ToInt32(Index)];
			}

			public void Lock() => throw new NotSupportedException();
		}

		private sealed class Field : TNBXField
		{
			private string data;

			public Field(int row, int col, int pos, int len, string flags, int color, string text)
			{
				Row = row;
				Col = col;
				Pos = pos;
				Len = len;
				Editable = flags.Contains("E");
				Visible = !flags.Contains("H");
				Reverse = flags.Contains("R");
				Color = color;
				data = text;
			}

			public int Row { get; }
			public int Col { get; }
			public int Pos { get; }
			public int Len { get; }
			public bool Editable { get; }
			public bool Visible { get; }
			public bool Reverse { get; }
			public int Color { get; }
			public bool Modified { get; private set; }

			public string Data
			{
				get => data;
				set
				{
					data = value ?? "";
					Modified = true;
				}
			}
		}

		// Members no program calls.
		public int ScreenId => throw new NotSupportedException();
		public bool Debug { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string DebugDir { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string Location { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public int XLockDelay { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string UserId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string Password { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string DeviceName { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string RandomSeed => throw new NotSupportedException();
		public RENVINIA5250XTT TerminalType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public TNBXCP CodePage { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool KeepAlive { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool ExcludeEmptyFields { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool SSL { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string SSLCertFile { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string SSLCertPassword { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string SSLKeyFile { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string SSLRootCertFile { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool SSLDisplay { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool SSLAcceptSelfSigned { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool SSLAcceptExpired { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool SSLAcceptNotYetValid { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool SSLAcceptInvalid { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool SSLAcceptInvalidCA { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public bool SSLEnableDialogs { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public TNBSSLMethod SSLMethod { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
		public string DisplayText(int Row, int Col, int Len) => throw new NotSupportedException();
		public int GetControlHandle() => throw new NotSupportedException();
		public void SetControlHandle(int Value) => throw new NotSupportedException();
		public bool ClassNameIs(string Name) => throw new NotSupportedException();
		public void CloseEditor(bool ApplyChanges) => throw new NotSupportedException();
		public void OnStartPage(ref object myScriptingContext) => throw new NotSupportedException();
		public void OnEndPage() => throw new NotSupportedException();
		public object AsVariant() => throw new NotSupportedException();
		public string GetScreenRowEx(int Index, bool Attr = true, bool Eab = true) => throw new NotSupportedException();
		public string GetScreenText(int StartPos = 0, int EndPos = 0, bool Attr = true, bool Eab = true) => throw new NotSupportedException();
		public void SetSocksInfo(int iVersion, string sHost, int iPort = 1080, string sUserId = "", string sPassword = "") => throw new NotSupportedException();
		public void PutData(int Row, int Col, string Data) => throw new NotSupportedException();
		public string GetData(int Row, int Col, int Len) => throw new NotSupportedException();
	}
}
