/*
 * Parameterless handler matching ITNBXEvents.OnDisconnect; ComVisible(false) keeps it off COM.
 */
using System.Runtime.InteropServices;

namespace Quadator;

[ComVisible(false)]
public delegate void ITNBXEvents_OnDisconnectEventHandler();
