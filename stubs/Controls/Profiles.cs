// Stand-in for the Renvinia profiles control RenviniaXProfiles (outside code, not to be had): named
// entries kept as files under the user's config folder (Renvinia/<SubKey>/<kind>/<name>). The kind
// (connections, macros, screens, transfers) is set by the control that takes it as ProfilesControl.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using Quadator;

namespace ControlStubs
{
	[Guid("578FF131-26A5-11D4-B7D1-000021482A7C")]
	public class Profiles : IRenviniaXProfiles
	{
		public string Kind { get; set; } = "profiles";

		/// <summary>
		/// The names kept under SubKey, sorted.
		/// </summary>
		public IMyStrings get_Items(string SubKey)
		{
			var names = new Names();
			if (Directory.Exists(Folder(SubKey)))
				names.AddRange(Directory.GetFiles(Folder(SubKey)).Select(Path.GetFileName).OrderBy(n => n, StringComparer.OrdinalIgnoreCase));
			return names;
		}

		/// <summary>
		/// The entry's text, or null when there is none of that name.
		/// </summary>
		public string Load(string subKey, string name)
		{
			string file = Path.Combine(Folder(subKey), FileName(name));
			return File.Exists(file) ? File.ReadAllText(file) : null;
		}

		public void Save(string subKey, string name, string text)
		{
			Directory.CreateDirectory(Folder(subKey));
			File.WriteAllText(Path.Combine(Folder(subKey), FileName(name)), text);
		}

		private string Folder(string subKey) => Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
			"Renvinia", string.IsNullOrEmpty(subKey) ? "Default" : FileName(subKey), Kind);

		private static string FileName(string name) => string.Join("_", name.Split(Path.GetInvalidFileNameChars()));

		public void AboutBox() => throw new NotSupportedException();

		/// <summary>
		/// The names as IMyStrings; being a list, it also answers a late-bound caller's Count and
		/// default item.
		/// </summary>
		public sealed class Names : List<object>, IMyStrings
		{
			int IMyStrings.Count() => Count;
			object IMyStrings.get_Item(int Index) => this[Index];
			void IMyStrings.set_Item(int Index, object Value) => this[Index] = Value;
			void IMyStrings.Remove(int Index) => RemoveAt(Index);
			int IMyStrings.Add(object Item)
			{
				Add(Item);
				return Count - 1;
			}
			IEnumerator IMyStrings.GetEnumerator() => GetEnumerator();
		}
	}
}
