/*
 * Parameterless handler matching IRenvinia3287XEvents.OnEndDocument; ComVisible(false) keeps it
 * off COM.
 */
using System.Runtime.InteropServices;

namespace Quadator;

[ComVisible(false)]
public delegate void IRenvinia3287XEvents_OnEndDocumentEventHandler();
