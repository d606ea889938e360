/*
 * Declares a dual COM collection of EllemexFreestyleTrack objects that can be enumerated, read by
 * index, added to and removed from. Member order sets the vtable slots the COM object is called
 * through, so reordering these declarations breaks vtable calls.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("B3C9B759-AAB9-41B1-BC6C-237C14142FAB")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexFreestyleTracks : System.Collections.IEnumerable {

        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EllemexFreestyleTrack Item(
                        int Index);

        /// <summary>
        /// Add and Remove use dispatch IDs 1 and 3. Late-bound callers reach members by these
        /// numbers, so the IDs must match the COM type exactly.
        /// </summary>
        [DispId(1)]
        void Add([In()] [MarshalAs(UnmanagedType.Interface)] EllemexFreestyleTrack pNewVal);

        [DispId(3)]
        void Remove(int Index);
    }
}
