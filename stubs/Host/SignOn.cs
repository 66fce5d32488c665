// Stand-in for the mainframe / midrange host: its sign-on application (sign-on screen, main menu,
// a list of the host file store and a system status screen).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading;

namespace HostStub
{
	class SignOn : App
	{
		const string HostName = "S10HOST";
		readonly string display = $"DSP{Interlocked.Increment(ref Program.Serial):00}";
		string user, view;

		public override Screen First() => SignOnScreen("");

		public override Screen Aid(string name, Dictionary<string, string> input)
		{
			switch (view)
			{
				case "signon":
					if (name != "ENTER")
						return SignOnScreen("");
					string typed = In(input, 6, 53);
					if (typed == "")
						return SignOnScreen("User must be entered.");
					user = typed.ToUpperInvariant();
					return Menu("");
				case "menu":
					if (name == "PF3")
						return SignOnScreen("");
					if (name != "ENTER")
						return Menu($"Function key {name} not allowed.");
					string command = In(input, 21, 7);
					switch (command)
					{
						case "": return Menu("");
						case "1": return FilesScreen("");
						case "2": return StatusScreen("");
						case "90": return null;
						default: return Menu($"Selection or command {command} not valid.");
					}
				default: // files, status
					if (name == "ENTER" || name == "PF3" || name == "PF12")
						return Menu("");
					if (name == "PF5")
						return view == "files" ? FilesScreen("") : StatusScreen("");
					return view == "files" ? FilesScreen($"Function key {name} not allowed.") : StatusScreen($"Function key {name} not allowed.");
			}
		}

		Screen Frame(string view, string title, string message)
		{
			this.view = view;
			return new Screen()
				.Text(1, 2, view.ToUpperInvariant(), Screen.Blue)
				.Text(1, 40 - title.Length / 2, title, Screen.Blue, "R")
				.Text(1, 63, "System:", Screen.Blue).Text(1, 71, HostName, Screen.White)
				.Add(24, 2, 78, "-", Screen.Red, message);
		}

		Screen SignOnScreen(string message)
		{
			user = null;
			return Frame("signon", "Sign On", message)
				.Text(2, 48, "Subsystem . . . :", Screen.Green).Text(2, 66, "QINTER", Screen.Turquoise)
				.Text(3, 48, "Display . . . . :", Screen.Green).Text(3, 66, display, Screen.Turquoise)
				.Text(6, 17, "User  . . . . . . . . . . . . . .", Screen.Green)
				.Text(7, 17, "Password  . . . . . . . . . . . .", Screen.Green)
				.Input(6, 53, 10).Input(7, 53, 10, "EH")
				.Text(22, 2, "Enter a user and press Enter.", Screen.Blue);
		}

		Screen Menu(string message)
		{
			return Frame("menu", "Main Menu", message)
				.Text(3, 2, $"Welcome, {user}", Screen.White)
				.Text(5, 2, "Select one of the following:", Screen.Blue)
				.Text(7, 6, "1. Work with files", Screen.Green)
				.Text(8, 6, "2. Display system status", Screen.Green)
				.Text(10, 5, "90. Sign off", Screen.Green)
				.Text(20, 2, "Selection or command", Screen.Green)
				.Text(21, 2, "===>", Screen.Green).Input(21, 7, 73)
				.Text(23, 2, "F3=Exit", Screen.Blue);
		}

		Screen FilesScreen(string message)
		{
			var names = Program.Files.Keys.OrderBy(n => n, StringComparer.OrdinalIgnoreCase).ToList();
			var s = Frame("files", "Work with Files", message)
				.Text(3, 2, $"Files in the host file store: {names.Count}", Screen.White)
				.Text(5, 2, "File name", Screen.Blue).Text(5, 45, "Size (bytes)", Screen.Blue);
			for (int i = 0; i < names.Count && i < 14; i++)
				s.Text(6 + i, 2, names[i], Screen.Green).Text(6 + i, 45, $"{(Program.Files.TryGetValue(names[i], out byte[] data) ? data.Length : 0),12}", Screen.Green);
			if (names.Count > 14)
				s.Text(20, 2, $"... and {names.Count - 14} more", Screen.Green);
			return s.Text(23, 2, "F3=Exit   F5=Refresh   F12=Cancel", Screen.Blue);
		}

		Screen StatusScreen(string message)
		{
			return Frame("status", "Display System Status", message)
				.Text(3, 2, "Host time . . . . . . . :", Screen.Green).Text(3, 28, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), Screen.White)
				.Text(4, 2, "Sessions active . . . . :", Screen.Green).Text(4, 28, Program.Sessions.ToString(), Screen.White)
				.Text(5, 2, "Files in store  . . . . :", Screen.Green).Text(5, 28, Program.Files.Count.ToString(), Screen.White)
				.Text(6, 2, "Bytes in store  . . . . :", Screen.Green).Text(6, 28, Program.Files.Values.Sum(f => (long)f.Length).ToString(), Screen.White)
				.Text(23, 2, "F3=Exit   F5=Refresh   F12=Cancel", Screen.Blue);
		}
	}
}
