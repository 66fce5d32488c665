// Stand-in for the mainframe / midrange host (the 5250 / 3270 system the sessions connect to).
// A console program that listens on 127.0.0.1 and speaks the plain line protocol of the session
// stand-in (see DESIGN.md): screens go out as SCREEN / FIELD / END, AIDs come back as
// AID / FIELD / END, files move with PUT and GET into a file store kept in memory.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace HostStub
{
	public static class Program
	{
		// Files sent with PUT, shared by every session of this process.
		internal static readonly ConcurrentDictionary<string, byte[]> Files = new ConcurrentDictionary<string, byte[]>();
		internal static int Sessions, Serial;

		static void Main(string[] args)
		{
			var listener = Start(args[0], int.Parse(args[1]));
			Console.WriteLine($"HostStub {args[0]} listening on {listener.LocalEndpoint}");
			Thread.Sleep(Timeout.Infinite);
		}

		public static TcpListener Start(string app, int port)
		{
			if (app != "signon" && app != "catalog")
				throw new ArgumentException($"Unknown application '{app}' (signon or catalog).", nameof(app));
			if (app == "catalog")
				Catalog.Load();
			var listener = new TcpListener(IPAddress.Loopback, port);
			listener.Start();
			new Thread(() =>
			{
				try
				{
					while (true)
					{
						var client = listener.AcceptTcpClient();
						new Thread(() => Serve(client, app)) { IsBackground = true }.Start();
					}
				}
				catch (Exception) { } // listener stopped
			}) { IsBackground = true }.Start();
			return listener;
		}

		static void Serve(TcpClient client, string app)
		{
			Interlocked.Increment(ref Sessions);
			try
			{
				using (client)
				{
					var stream = client.GetStream();
					var reader = new StreamReader(stream, new UTF8Encoding(false));
					var writer = new StreamWriter(stream, new UTF8Encoding(false)) { NewLine = "\n" };
					App session = app == "signon" ? (App)new SignOn() : new Catalog();
					var screen = session.First();
					writer.Write(screen.Render());
					writer.Flush();
					string line;
					while ((line = reader.ReadLine()) != null)
					{
						string reply = Request(line, reader, session, ref screen);
						if (reply == null)
							return; // sign-off: closing the socket ends the session
						writer.Write(reply);
						writer.Flush();
					}
				}
			}
			catch (IOException) { }
			catch (Exception e)
			{
				Console.Error.WriteLine("HostStub: session ended by " + e);
			}
			finally
			{
				Interlocked.Decrement(ref Sessions);
			}
		}

		// Answers one request: a new screen, a FILE or ERROR line, or null to close the session.
		static string Request(string line, TextReader reader, App session, ref Screen screen)
		{
			string[] p = line.Split(' ');
			switch (p[0])
			{
				case "AID":
					var input = new Dictionary<string, string>();
					string error = p.Length == 4 && int.TryParse(p[2], out _) && int.TryParse(p[3], out _) ? null : "malformed AID line: " + line;
					string fl;
					while ((fl = reader.ReadLine()) != "END")
					{
						if (fl == null)
							throw new IOException("connection closed inside an AID");
						string[] f = fl.Split(new[] { ' ' }, 4);
						Field target = f.Length >= 3 && f[0] == "FIELD" && int.TryParse(f[1], out int row) && int.TryParse(f[2], out int col)
							? screen.Fields.FirstOrDefault(x => x.Row == row && x.Col == col) : null;
						string text = f.Length == 4 ? f[3] : "";
						if (f.Length < 3 || f[0] != "FIELD")
							error = error ?? "malformed line: " + fl;
						else if (target == null || !target.Flags.Contains("E"))
							error = error ?? $"no input field at row {f[1]} col {f[2]}";
						else if (text.TrimEnd().Length > target.Len)
							error = error ?? $"text longer than the field at row {f[1]} col {f[2]}";
						else
							input[f[1] + " " + f[2]] = text;
					}
					if (error != null)
						return "ERROR " + error + "\n";
					screen = session.Aid(p[1].ToUpperInvariant(), input);
					return screen?.Render();
				case "PUT":
					if (p.Length < 2 || p.Length > 3 || p[1] == "")
						return "ERROR malformed PUT: " + line + "\n";
					byte[] data;
					try { data = Convert.FromBase64String(p.Length == 3 ? p[2] : ""); }
					catch (FormatException) { return "ERROR bad base64 for " + p[1] + "\n"; }
					Files[p[1]] = data;
					return "FILE " + Convert.ToBase64String(data) + "\n";
				case "GET":
					if (p.Length != 2 || p[1] == "")
						return "ERROR malformed GET: " + line + "\n";
					return Files.TryGetValue(p[1], out byte[] file) ? "FILE " + Convert.ToBase64String(file) + "\n" : "ERROR no such file " + p[1] + "\n";
				default:
					return "ERROR unknown request: " + line + "\n";
			}
		}
	}

	// One application's conversation with one session.
	abstract class App
	{
		public abstract Screen First();
		// name is upper-case; input maps "row col" of each modified field to its text. Null signs off.
		public abstract Screen Aid(string name, Dictionary<string, string> input);

		protected static string In(Dictionary<string, string> input, int row, int col)
			=> input.TryGetValue(row + " " + col, out string text) ? text.Trim() : "";
	}

	class Field
	{
		public int Row, Col, Len, Color;
		public string Flags, Text;
	}

	// A 24 x 80 screen built field by field.
	class Screen
	{
		public const int Green = 0x00C000, White = 0xFFFFFF, Blue = 0xFF6040, Turquoise = 0xC0C000, Yellow = 0x00C0E0, Red = 0x0000FF, Pink = 0xC040C0;
		public readonly List<Field> Fields = new List<Field>();
		public int CursorRow = 1, CursorCol = 1;

		// A protected field as long as its text (cut at the end of the row); none for empty text.
		public Screen Text(int row, int col, string text, int color = Green, string flags = "-")
		{
			text = text.Length > 81 - col ? text.Substring(0, 81 - col) : text;
			return text == "" ? this : Add(row, col, text.Length, flags, color, text);
		}

		// An input field; the cursor goes to the first one added.
		public Screen Input(int row, int col, int len, string flags = "E", int color = Green)
		{
			if (!Fields.Any(f => f.Flags.Contains("E")))
			{
				CursorRow = row;
				CursorCol = col;
			}
			return Add(row, col, len, flags, color, "");
		}

		public Screen Add(int row, int col, int len, string flags, int color, string text)
		{
			Fields.Add(new Field { Row = row, Col = col, Len = len, Flags = flags, Color = color, Text = text.Length > len ? text.Substring(0, len) : text });
			return this;
		}

		public string Render()
		{
			var s = new StringBuilder($"SCREEN 24 80 {CursorRow} {CursorCol}\n");
			foreach (var f in Fields.OrderBy(f => f.Row).ThenBy(f => f.Col))
				s.Append($"FIELD {f.Row} {f.Col} {f.Len} {f.Flags} {f.Color} {f.Text}\n");
			return s.Append("END\n").ToString();
		}
	}
}
