// Stand-in for the Visual Basic 6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6),
// which the upgraded forms use and which is not to be had here. Only the members the programs
// call: the control arrays, ListBoxItem, and Support.GetItemString / GetItemData.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
	/// <summary>
	/// Controls numbered by SetIndex, found again by GetIndex and the indexer.
	/// </summary>
	public abstract class BaseControlArray<T> : Component, ISupportInitialize where T : Control
	{
		private readonly Dictionary<short, T> controls = new Dictionary<short, T>();

		protected BaseControlArray(IContainer container)
		{
			container?.Add(this);
		}

		public T this[short index] => controls[index];

		public void SetIndex(T o, short index)
		{
			controls[index] = o;
			HookUp(o);
		}

		public short GetIndex(T o)
		{
			foreach (KeyValuePair<short, T> pair in controls)
			{
				if (pair.Value == o)
					return pair.Key;
			}
			return -1;
		}

		protected virtual void HookUp(T o)
		{
		}

		public void BeginInit()
		{
		}

		public void EndInit()
		{
		}
	}

	public class ButtonArray : BaseControlArray<Button>
	{
		public ButtonArray(IContainer container) : base(container)
		{
		}

		public event EventHandler Click;

		protected override void HookUp(Button o)
		{
			o.Click += (sender, e) => Click?.Invoke(sender, e);
		}
	}

	public class LabelArray : BaseControlArray<Label>
	{
		public LabelArray(IContainer container) : base(container)
		{
		}
	}

	public class TextBoxArray : BaseControlArray<TextBox>
	{
		public TextBoxArray(IContainer container) : base(container)
		{
		}
	}

	public class RadioButtonArray : BaseControlArray<RadioButton>
	{
		public RadioButtonArray(IContainer container) : base(container)
		{
		}

		public event EventHandler CheckedChanged;

		protected override void HookUp(RadioButton o)
		{
			o.CheckedChanged += (sender, e) => CheckedChanged?.Invoke(sender, e);
		}
	}

	/// <summary>
	/// A list entry with a number kept beside its text (VB6's ItemData); the list shows the text.
	/// </summary>
	public class ListBoxItem
	{
		public ListBoxItem(string itemString, int itemData)
		{
			ItemString = itemString;
			ItemData = itemData;
		}

		public string ItemString { get; set; }

		public int ItemData { get; set; }

		public override string ToString()
		{
			return ItemString;
		}
	}

	/// <summary>
	/// A module, so VB callers reach its members as VB6.GetItemString(...).
	/// </summary>
	[StandardModule]
	public static class Support
	{
		public static string GetItemString(ListBox list, int index)
		{
			return list.GetItemText(list.Items[index]);
		}

		public static int GetItemData(ListBox list, int index)
		{
			return list.Items[index] is ListBoxItem item ? item.ItemData : 0;
		}
	}
}
