/*
 * Handler matching OnAidKey: takes the BSTR value and returns the bool sent back.
 */
using System.Runtime.InteropServices;

namespace Quadator;

[ComVisible(false)]
public delegate bool IRenviniaXAidHookEvents_OnAidKeyEventHandler([In] [MarshalAs(UnmanagedType.BStr)] string Value);
