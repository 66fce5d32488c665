using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Handler for the 3812 OnDataAvailable event.
/// </summary>
[ComVisible(false)]
public delegate void IRenvinia3812XEvents_OnDataAvailableEventHandler();
