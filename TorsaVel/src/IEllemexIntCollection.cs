/*
 * Declares a hidden dual COM interface that gives out integers by index and through a COM
 * enumerator. It has no Add, Remove or Count member, so callers that need the size must enumerate
 * it.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    /// <summary>
    /// Read-only collection of integers. IEllemexSpeeds derives from it, so changes here affect
    /// that interface's layout too.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("C3D07891-CC93-4514-A99E-1EB79A443F56")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexIntCollection : System.Collections.IEnumerable {

        /// <summary>
        /// The restricted flag keeps this enumerator out of scripting views of the type, while the
        /// custom marshaler still lets .NET code use foreach over the integers.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Returns a plain int rather than an interface pointer, so the return needs no MarshalAs
        /// attribute, unlike the object collections.
        /// </summary>
        [DispId(0)]
        int Item(
                        int Index);
    }
}
