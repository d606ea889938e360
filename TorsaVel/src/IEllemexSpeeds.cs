/*
 * Declares a dual COM interface that derives from IEllemexIntCollection and exposes integer items
 * by index and by enumeration.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("25800C29-03E6-48FB-868D-270C3347D482")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexSpeeds : TorsaVel.IEllemexIntCollection {

        /// <summary>
        /// GetEnumerator and Item are redeclared with new because a COM-imported interface does not
        /// place inherited members in its own vtable. The redeclarations must keep the base's order
        /// and dispatch IDs.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        new int Item(
                        int Index);
    }
}
