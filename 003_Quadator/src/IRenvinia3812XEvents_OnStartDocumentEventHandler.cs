using System.Runtime.InteropServices;

namespace Quadator;

/// <summary>
/// Handler for the 3812 OnStartDocument event.
/// </summary>
[ComVisible(false)]
[TypeLibType(16)]
public delegate void IRenvinia3812XEvents_OnStartDocumentEventHandler();
