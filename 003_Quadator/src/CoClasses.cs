/*
 * Declares coclass interfaces for the session controls and their helper objects. Because each is a
 * ComImport interface with a CoClass attribute, C# allows new on the interface, which creates the
 * named class. Interfaces whose base list includes ITNBXEvents_Event also expose the session
 * events as .NET events.
 */
using System.Runtime.InteropServices;

namespace Quadator;

// Coclass interfaces: each carries the GUID of the default interface it extends, and CoClass names
// the class that creates it.

[ComImport]
[Guid("632F854F-6956-486A-9A35-0369889DC1DA")]
[CoClass(typeof(RENVINIA5250XClass))]
public interface RENVINIA5250X : ITNB5250X, ITNBXEvents_Event
{
}

[ComImport]
[Guid("51A47C73-E11C-4168-84FE-6B9244817C4E")]
[CoClass(typeof(RENVINIA3270XClass))]
public interface RENVINIA3270X : ITNB3270X, ITNBXEvents_Event
{
}

[ComImport]
[Guid("D20A1667-6726-46FF-8757-6653113EAC2F")]
[CoClass(typeof(TNBXComClass))]
public interface TNBXCom : IRenviniaXCom
{
}

[ComImport]
[Guid("197163D0-18F7-4081-BD8F-3C9788D29A9C")]
[CoClass(typeof(TNBXFieldsClass))]
public interface TNBXFields : ITNBXFields
{
}

[ComImport]
[Guid("1AACA550-8FC5-11D4-B80B-000021482A7C")]
[CoClass(typeof(RenviniaXSyncClass))]
public interface RenviniaXSync : IRenviniaXSync
{
}

[ComImport]
[Guid("1AACA554-8FC5-11D4-B80B-000021482A7C")]
[CoClass(typeof(RenviniaXTraceClass))]
public interface RenviniaXTrace : IRenviniaXTrace
{
}

/// <summary>
/// This interface has no CoClass attribute, so it cannot be created with new.
/// </summary>
[ComImport]
[Guid("6A0C1B52-3E44-4F0B-9C1D-2B7E5D8A4F31")]
public interface TNBXField : ITNBXField
{
}
