/*
 * Declares a read-only COM collection of tracks that callers can walk with foreach or index
 * through the default Item member, with each item returned as an IEllemexTrack interface pointer.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    /// <summary>
    /// Read-only collection of tracks: there is no Add or Remove.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("C50612C1-9598-11D4-821E-2A4052000000")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexTracks : System.Collections.IEnumerable {

        /// <summary>
        /// DISPID -4 enumerator, marshaled from IEnumVARIANT.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// DISPID 0 makes this the default member, so late-bound callers index the collection
        /// directly, and no range check happens in this declaration.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IEllemexTrack Item(
                        int Index);
    }
}
