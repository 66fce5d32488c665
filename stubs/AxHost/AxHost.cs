// Stand-in for System.Windows.Forms.AxHost, whose Mono version cannot host ActiveX controls (there
// is no COM). Declared in the wrappers' own namespace, so it binds ahead of the framework class.
// It creates the control's stand-in from the CLSID, found by its Guid among the *Stubs assemblies
// beside the program, then calls AttachInterfaces and CreateSink as the real host does.
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace AxQuadator
{
	public abstract class AxHost : Control, ISupportInitialize
	{
		private readonly Guid clsid;
		private object instance;
		private AboutBoxDelegate aboutBox;

		protected AxHost(string clsid)
		{
			this.clsid = new Guid(clsid);
		}

		public delegate void AboutBoxDelegate();

		public enum ActiveXInvokeKind
		{
			MethodInvoke,
			PropertyGet,
			PropertySet
		}

		[AttributeUsage(AttributeTargets.Class)]
		public sealed class ClsidAttribute : Attribute
		{
			public ClsidAttribute(string clsid)
			{
				Value = clsid;
			}

			public string Value { get; }
		}

		public class InvalidActiveXStateException : Exception
		{
			public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
				: base($"{name} ({kind}) needs the ActiveX control, which has not been created.")
			{
				Name = name;
				Kind = kind;
			}

			public string Name { get; }
			public ActiveXInvokeKind Kind { get; }
		}

		/// <summary>
		/// Advises the sink on the source's connection point for the event interface.
		/// </summary>
		public class ConnectionPointCookie
		{
			private IConnectionPoint point;
			private int cookie;

			public ConnectionPointCookie(object source, object sink, Type eventInterface)
			{
				Guid iid = eventInterface.GUID;
				((IConnectionPointContainer)source).FindConnectionPoint(ref iid, out point);
				point.Advise(sink, out cookie);
			}

			public void Disconnect()
			{
				if (point != null)
				{
					point.Unadvise(cookie);
					point = null;
				}
			}
		}

		/// <summary>
		/// Kept for the designer files; the stand-ins keep no saved state.
		/// </summary>
		[Browsable(false)]
		public System.Windows.Forms.AxHost.State OcxState { get; set; }

		[Browsable(false)]
		public ContainerControl ContainingControl { get; set; }

		public object GetOcx()
		{
			return instance;
		}

		public void BeginInit()
		{
		}

		public void EndInit()
		{
			CreateOcx();
		}

		protected override void OnHandleCreated(EventArgs e)
		{
			CreateOcx();
			base.OnHandleCreated(e);
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && instance != null)
			{
				DetachSink();
				(instance as IDisposable)?.Dispose();
				instance = null;
			}
			base.Dispose(disposing);
		}

		protected virtual void AttachInterfaces()
		{
		}

		protected virtual void CreateSink()
		{
		}

		protected virtual void DetachSink()
		{
		}

		protected void SetAboutBoxDelegate(AboutBoxDelegate d)
		{
			aboutBox = d;
		}

		protected bool PropsValid()
		{
			return instance != null;
		}

		protected static Font GetFontFromIFont(object font)
		{
			return (font as FontDisp)?.Font;
		}

		protected static object GetIFontFromFont(Font font)
		{
			return font == null ? null : new FontDisp(font);
		}

		private void CreateOcx()
		{
			if (instance != null)
				return;
			Type type = FindStandIn(clsid);
			if (type == null)
				return;
			instance = Activator.CreateInstance(type);
			// A stand-in with a face of its own is shown inside the host.
			if (instance is Control face)
			{
				face.Dock = DockStyle.Fill;
				Controls.Add(face);
			}
			else
				Visible = false; // a control unseen at run time
			AttachInterfaces();
			CreateSink();
		}

		private static Type FindStandIn(Guid clsid)
		{
			string folder = AppDomain.CurrentDomain.BaseDirectory;
			foreach (string file in Directory.GetFiles(folder, "*Stubs.dll"))
			{
				foreach (Type type in Assembly.LoadFrom(file).GetExportedTypes())
				{
					if (type.IsClass && !type.IsImport && type.IsDefined(typeof(GuidAttribute), false) && type.GUID == clsid)
						return type;
				}
			}
			return null;
		}

		/// <summary>
		/// An OLE font over a System.Drawing.Font; the stand-ins hand their fonts out in it.
		/// </summary>
		public sealed class FontDisp : stdole.IFontDisp
		{
			public FontDisp(Font font)
			{
				Font = font;
			}

			public Font Font { get; private set; }

			public string Name { get => Font.Name; set => Font = new Font(value, Font.Size, Font.Style); }
			public decimal Size { get => (decimal)Font.SizeInPoints; set => Font = new Font(Font.FontFamily, (float)value, Font.Style); }
			public bool Bold { get => Font.Bold; set => SetStyle(FontStyle.Bold, value); }
			public bool Italic { get => Font.Italic; set => SetStyle(FontStyle.Italic, value); }
			public bool Underline { get => Font.Underline; set => SetStyle(FontStyle.Underline, value); }
			public bool Strikethrough { get => Font.Strikeout; set => SetStyle(FontStyle.Strikeout, value); }
			public short Weight { get => (short)(Font.Bold ? 700 : 400); set => Bold = value >= 600; }
			public short Charset { get => Font.GdiCharSet; set => Font = new Font(Font.FontFamily, Font.Size, Font.Style, Font.Unit, (byte)value); }

			private void SetStyle(FontStyle style, bool on)
			{
				Font = new Font(Font, on ? Font.Style | style : Font.Style & ~style);
			}
		}
	}
}
