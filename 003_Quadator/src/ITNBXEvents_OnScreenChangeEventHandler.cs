/*
 * Parameterless handler matching ITNBXEvents.OnScreenChange; ComVisible(false) keeps it off COM.
 */
using System.Runtime.InteropServices;

namespace Quadator;

[ComVisible(false)]
public delegate void ITNBXEvents_OnScreenChangeEventHandler();
