/*
 * Declares a dual COM collection of EllemexFile objects. Callers can enumerate it through the
 * standard new-enum dispatch ID, read items through the default Item member, and change it with
 * Add and Remove, both of which work by index.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("E1A46623-9FD3-11D4-824D-B0D52C000000")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexFiles : System.Collections.IEnumerable {

        /// <summary>
        /// Dispatch ID -4 marks the standard COM enumerator. The custom marshaler wraps the
        /// object's IEnumVARIANT as a .NET IEnumerator, so foreach works on the collection.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EllemexFile Item(
                        int Index);

        [DispId(1)]
        void Add([In()] [MarshalAs(UnmanagedType.Interface)] EllemexFile pNewVal);

        [DispId(3)]
        void Remove(int Index);
    }
}
