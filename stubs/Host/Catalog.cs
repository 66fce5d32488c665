// Stand-in for the mainframe / midrange host: its library catalogue application (intro,
// application selection, author and title searches, index lists, brief and full records),
// read from catalog.txt beside the program.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;

namespace HostStub
{
	class Entry
	{
		public string Author, Title, Imprint, See; // See: heading a cross-reference points to
		public string[] Subjects;
		public readonly List<string[]> Copies = new List<string[]>(); // location, call number, status
	}

	class Catalog : App
	{
		const int ListRows = 17, Width = 66;
		static List<Entry> entries;
		string view, query;
		List<Entry> hits = new List<Entry>();
		int listPage, current, longPage;

		public static void Load()
		{
			if (entries != null)
				return;
			var list = new List<Entry>();
			foreach (string line in File.ReadAllLines(Path.Combine(Path.GetDirectoryName(typeof(Catalog).Assembly.Location), "catalog.txt")))
			{
				string[] p = line.Length > 2 ? line.Substring(2).Split('|') : null;
				if (line.StartsWith("E "))
					list.Add(new Entry { Author = p[0], Title = p[1], Imprint = p[2], Subjects = p[3].Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries) });
				else if (line.StartsWith("L "))
					list[list.Count - 1].Copies.Add(p);
				else if (line.StartsWith("X "))
					list.Add(new Entry { Author = p[0], See = p[1] });
			}
			entries = list;
		}

		public override Screen First() => Intro("");

		public override Screen Aid(string name, Dictionary<string, string> input)
		{
			switch (view)
			{
				case "intro":
					if (name != "ENTER")
						return Intro("");
					string choice = In(input, 20, 20).ToUpperInvariant();
					return choice == "" ? Select("") : choice == "L" ? Ready() : Intro($"Unknown choice {choice}.");
				case "select":
					if (name != "ENTER")
						return Select("");
					string library = In(input, 10, 2).ToUpperInvariant(), logoff = In(input, 11, 2).ToUpperInvariant();
					if (library == "S")
						return Ready();
					if (logoff == "S")
						return null;
					return Select(library + logoff == "" ? "Type S beside an application and press ENTER." : "Invalid selection code.");
				case "ready":
					return name == "ENTER" ? Search("") : Ready();
			}
			if (name == "PF8" || name == "PF7")
			{
				int delta = name == "PF8" ? 1 : -1;
				int pages = view == "list" ? (hits.Count + ListRows - 1) / ListRows : view == "long" ? LongPages() : 0;
				if (pages == 0)
					return Show($"Key {name} not active.");
				int page = (view == "list" ? listPage : longPage) + delta;
				if (page < 0 || page >= pages)
					return Show(delta > 0 ? "No more pages." : "Already on the first page.");
				if (view == "list")
					listPage = page;
				else
					longPage = page;
				return Show("");
			}
			return name == "ENTER" ? Command(In(input, 24, 16)) : Show($"Key {name} not active.");
		}

		Screen Command(string command)
		{
			string upper = command.ToUpperInvariant();
			if (upper == "A" || upper == "T" || upper.StartsWith("A ") || upper.StartsWith("T "))
				return command.Length < 3 ? Show($"Type the words to search for after {upper}.") : Find(upper.Substring(0, 1), command.Substring(2).Trim());
			if (int.TryParse(command, out int n))
			{
				if (n < 1 || n > hits.Count)
					return Show($"No line {n} in the index.");
				if (hits[n - 1].See != null)
					return Find("A", hits[n - 1].See);
				current = n - 1;
				return Brief("");
			}
			if (upper == "LON")
			{
				if (view != "brief" && view != "long")
					return Show("No record to show.");
				longPage = 0;
				return Long("");
			}
			if (upper == "IND")
				return hits.Count == 0 ? Show("No index to return to.") : List("");
			return Show(command == "" ? "" : $"Unknown command {command}.");
		}

		Screen Find(string kind, string words)
		{
			query = kind + " " + words;
			string[] w = words.Split(new[] { ' ', ',', '.' }, StringSplitOptions.RemoveEmptyEntries);
			hits = entries.Where(e => kind == "A" || e.See == null)
				.Where(e => w.All(x => (kind == "A" ? e.Author : e.Title).IndexOf(x, StringComparison.OrdinalIgnoreCase) >= 0))
				.OrderBy(e => kind == "A" ? e.Author : e.Title, StringComparer.OrdinalIgnoreCase)
				.ThenBy(e => e.Title ?? "", StringComparer.OrdinalIgnoreCase).ToList();
			listPage = 0;
			current = 0;
			if (hits.Count == 0)
				return Search(kind == "A" ? "No Author Entries Found" : "No Title Entries Found");
			return hits.Count == 1 && hits[0].See == null ? Brief("") : List("");
		}

		Screen Show(string message)
		{
			switch (view)
			{
				case "list": return List(message);
				case "brief": return Brief(message);
				case "long": return Long(message);
				default: return Search(message);
			}
		}

		Screen Intro(string message)
		{
			view = "intro";
			return new Screen()
				.Text(2, 26, "L I B R A R Y   N E T W O R K", Screen.White)
				.Text(5, 10, "This system connects you to the library's online catalogue.")
				.Text(7, 10, "Type L and press ENTER to go straight to the catalogue, or")
				.Text(8, 10, "press ENTER alone for the application selection screen.")
				.Text(20, 2, "YOUR CHOICE ===>", Screen.Turquoise).Input(20, 20, 8)
				.Add(22, 2, 78, "-", Screen.Yellow, message);
		}

		Screen Select(string message)
		{
			view = "select";
			return new Screen()
				.Text(1, 2, "KLSVSEL1", Screen.Blue).Text(1, 30, "APPLICATION SELECTION", Screen.White)
				.Text(4, 2, "Type S beside an application and press ENTER.")
				.Text(8, 5, "APPLICATION", Screen.Turquoise).Text(8, 17, "DESCRIPTION", Screen.Turquoise)
				.Input(10, 2, 1).Text(10, 5, "LIBRARY").Text(10, 17, "Library online catalogue")
				.Input(11, 2, 1).Text(11, 5, "LOGOFF").Text(11, 17, "End this session")
				.Add(22, 2, 78, "-", Screen.Yellow, message);
		}

		Screen Ready()
		{
			view = "ready";
			return new Screen()
				.Text(2, 26, "L I B R A R Y   N E T W O R K", Screen.White)
				.Text(10, 10, "The library online catalogue is ready.")
				.Text(12, 10, "Press the ENTER key to begin.", Screen.Turquoise);
		}

		// The catalogue screens: banner, message line and the command field at row 24 column 16.
		Screen Frame(string view, string right, string message)
		{
			this.view = view;
			return new Screen()
				.Text(1, 2, "LIBRARY ONLINE CATALOGUE", Screen.White).Text(1, 50, right, Screen.Turquoise)
				.Add(23, 2, 78, "-", Screen.Yellow, message)
				.Text(24, 1, "NEXT COMMAND:", Screen.Turquoise).Input(24, 16, 65);
		}

		Screen Search(string message)
		{
			return Frame("search", "", message)
				.Text(3, 12, "Welcome to Clemson University Libraries Online Catalogue", Screen.White)
				.Text(6, 5, "Search commands:", Screen.Turquoise)
				.Text(8, 8, "A  author search    e.g.  A SMITH JOHN")
				.Text(9, 8, "T  title search     e.g.  T GARDEN DESIGN")
				.Text(11, 5, "Type a command and press ENTER.");
		}

		Screen Paging(Screen s, int page, int pages)
		{
			if (page + 1 < pages)
				s.Text(21, 2, "<F8>  FORward page", Screen.Turquoise);
			if (page > 0)
				s.Text(21, 30, "<F7>  BACkward page", Screen.Turquoise);
			return s;
		}

		Screen List(string message)
		{
			int pages = (hits.Count + ListRows - 1) / ListRows;
			bool author = query.StartsWith("A");
			var s = Frame("list", $"PAGE {listPage + 1} OF {pages}", message)
				.Text(2, 2, $"{(author ? "AUTHOR" : "TITLE")} SEARCH: {query.Substring(2).ToUpperInvariant()}   {hits.Count} LINE{(hits.Count == 1 ? "" : "S")}")
				.Text(3, 1, author ? "  #  AUTHOR                   TITLE                                    YEAR" : "  #  TITLE                                    AUTHOR                   YEAR", Screen.Turquoise)
				.Text(22, 2, "Type a line number for the record, or A / T and words for a new search.");
			for (int i = listPage * ListRows; i < hits.Count && i < (listPage + 1) * ListRows; i++)
			{
				Entry e = hits[i];
				string year = Regex.Match(e.Imprint ?? "", @"\d{4}(?!.*\d{4})").Value;
				string text = e.See != null ? $"{i + 1,3}  {Cut(e.Author, 24)} *Search Under: {e.See}"
					: author ? $"{i + 1,3}  {Cut(e.Author, 24)} {Cut(e.Title, 40)} {year}" : $"{i + 1,3}  {Cut(e.Title, 40)} {Cut(e.Author, 24)} {year}";
				s.Add(4 + i % ListRows, 1, 80, "-", Screen.Green, text);
			}
			return Paging(s, listPage, pages);
		}

		Screen Brief(string message)
		{
			Entry e = hits[current];
			return Frame("brief", "BRIEF RECORD", message)
				.Text(2, 2, $"ENTRY {current + 1} OF {hits.Count}")
				.Text(4, 2, "Author:", Screen.Turquoise).Text(4, 15, e.Author, Screen.White)
				.Text(5, 2, "Title:", Screen.Turquoise).Text(5, 15, e.Title, Screen.White)
				.Text(6, 2, "Published:", Screen.Turquoise).Text(6, 15, e.Imprint, Screen.White)
				.Text(8, 2, "Copies:", Screen.Turquoise).Text(8, 15, e.Copies.Count.ToString(), Screen.White)
				.Text(21, 2, "Type LONg view for the full record and every copy, IND for the index.", Screen.Turquoise)
				.Text(22, 2, "A or T and words start a new search.");
		}

		// Header lines of the full record: label (null on continuation lines) and value.
		List<string[]> HeaderLines(Entry e)
		{
			var lines = new List<string[]>();
			void Add(string label, IEnumerable<string> values)
			{
				foreach (string v in values)
				{
					lines.Add(new[] { label, v });
					label = null;
				}
			}
			Add("AUTHOR:", new[] { e.Author });
			Add("TITLE:", Wrap(e.Title));
			Add("PUBLISHED:", new[] { e.Imprint });
			Add("SUBJECTS:", e.Subjects);
			return lines.Take(12).ToList();
		}

		int LongPages()
		{
			int first = 13 - HeaderLines(hits[current]).Count, copies = hits[current].Copies.Count;
			return copies <= first ? 1 : 1 + (copies - first + 11) / 12;
		}

		// Full record: from row 4 the labels at column 2 with their values at column 14, a rule,
		// the LOCATION: row and one row per copy (location at 3, call number at 26, status at 52).
		// Later pages skip the header: row 4 names the title, the rule follows at row 5.
		Screen Long(string message)
		{
			Entry e = hits[current];
			var header = HeaderLines(e);
			int pages = LongPages(), row = 4, first = 13 - header.Count;
			var s = Frame("long", $"FULL RECORD  PAGE {longPage + 1} OF {pages}", message)
				.Text(2, 2, $"ENTRY {current + 1} OF {hits.Count}")
				.Text(22, 2, "IND returns to the index; A or T and words start a new search.");
			if (longPage == 0)
				foreach (string[] h in header)
				{
					if (h[0] != null)
						s.Text(row, 2, h[0], Screen.Turquoise);
					s.Add(row++, 14, Width, "-", Screen.White, h[1]);
				}
			else
				s.Text(row, 2, "CONTINUED:", Screen.Turquoise).Add(row++, 14, Width, "-", Screen.White, e.Title);
			s.Text(row++, 1, new string('-', 79), Screen.Blue)
				.Text(row, 3, "LOCATION:", Screen.Turquoise).Text(row, 26, "CALL NUMBER:", Screen.Turquoise).Text(row++, 52, "STATUS:", Screen.Turquoise);
			int skip = longPage == 0 ? 0 : first + (longPage - 1) * 12;
			foreach (string[] c in e.Copies.Skip(skip).Take(longPage == 0 ? first : 12))
				s.Add(row++, 1, 79, "-", Screen.Green, $"  {Cut(c[0], 22)} {Cut(c[1], 25)} {c[2]}");
			return Paging(s, longPage, pages);
		}

		static string Cut(string text, int width) => (text.Length > width ? text.Substring(0, width) : text).PadRight(width);

		static IEnumerable<string> Wrap(string text)
		{
			string line = "";
			foreach (string word in text.Split(' '))
			{
				if (line != "" && line.Length + 1 + word.Length > Width)
				{
					yield return line;
					line = "";
				}
				line = line == "" ? word : line + " " + word;
			}
			yield return line;
		}
	}
}
