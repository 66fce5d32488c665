using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Handler for the 3812 OnConnectionFail event.
/// </summary>
[TypeLibType(16)]
[ComVisible(false)]
public delegate void IRenvinia3812XEvents_OnConnectionFailEventHandler();
