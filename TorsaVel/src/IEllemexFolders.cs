/*
 * Declares a dual COM collection of EllemexFolder objects with the same shape as the file
 * collection: enumerable, indexed through Item, and changed through Add and Remove. Late-bound and
 * vtable callers both reach these members.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("E1A46627-9FD3-11D4-824D-B0D52C000000")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexFolders : System.Collections.IEnumerable {

        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Dispatch ID 0 is the COM default value member, which matches the DefaultMember
        /// attribute. Late-bound callers can therefore index the collection without naming Item.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EllemexFolder Item(
                        int Index);

        [DispId(1)]
        void Add([In()] [MarshalAs(UnmanagedType.Interface)] EllemexFolder pNewVal);

        [DispId(3)]
        void Remove(int Index);
    }
}
