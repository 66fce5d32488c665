using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Handler must return the bool that OnAidKey passes back to the component.
/// </summary>
[ComVisible(false)]
[TypeLibType(16)]
public delegate bool IRenviniaXAidHookEvents_OnAidKeyEventHandler([In] [MarshalAs(UnmanagedType.BStr)] string Value);
