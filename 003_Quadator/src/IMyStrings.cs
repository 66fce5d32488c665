/*
 * Describes a COM collection of VARIANT items that .NET code reaches through a dual dispatch
 * interface. It supports indexed read and write, counting, adding, removing, clearing and
 * enumeration.
 */
namespace Quadator
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("578FF138-26A5-11D4-B7D1-000021482A7C")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IMyStrings : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// DispId 0 makes this indexer the default member, so COM clients can index the object
        /// directly.
        /// </summary>
        [DispId(0)]
        [IndexerName("ControlDefault")]
        object this[[In()] int Index]
        {
            [return: MarshalAs(UnmanagedType.Struct)]
            [DispId(0)]
            get;
            [DispId(0)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Struct)]
            set;
        }
        
        [DispId(1)]
        int Count();

        /// <summary>
        /// These methods reach items through DispId 2 as explicit calls rather than the default
        /// indexer.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Item([In()] int Index);
        
        [DispId(2)]
        void set_Item([In()] int Index, [In()] [MarshalAs(UnmanagedType.Struct)] object Value);
        
        [DispId(3)]
        void Remove([In()] int Index);
        
        [DispId(4)]
        void Clear();
        
        [DispId(5)]
        int Add([In()] [MarshalAs(UnmanagedType.Struct)] object Item);
        
        /// <summary>
        /// DispId -4 is the standard enumerator slot, and the custom marshaler turns the returned
        /// IEnumVARIANT into an IEnumerator so foreach works.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        System.Collections.IEnumerator GetEnumerator();
    }
}
