/*
 * Declares a dual COM collection of EllemexVideoItem objects that can be enumerated, read through
 * the default Item member, added to and removed from by index.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("91ACD763-9A4C-11D4-8235-86C3F4000000")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexVideoItems : System.Collections.IEnumerable {

        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EllemexVideoItem Item(
                        int Index);

        /// <summary>
        /// The In attribute marks pNewVal as passed into the COM object only, handed over as an
        /// interface pointer.
        /// </summary>
        [DispId(1)]
        void Add([In()] [MarshalAs(UnmanagedType.Interface)] EllemexVideoItem pNewVal);

        [DispId(3)]
        void Remove(int Index);
    }
}
