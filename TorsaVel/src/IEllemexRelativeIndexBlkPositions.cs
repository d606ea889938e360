/*
 * Declares a dual COM collection of integers that, unlike IEllemexIntCollection, can be changed.
 * Callers enumerate it, read by index, append with Add and delete with Remove.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("77B17EA5-9E36-11D4-8244-2CFED9000000")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexRelativeIndexBlkPositions : System.Collections.IEnumerable {

        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        int Item(
                        int Index);

        /// <summary>
        /// Add takes the integer value itself, while Remove takes an index. The two int parameters
        /// therefore mean different things and must not be swapped.
        /// </summary>
        [DispId(1)]
        void Add(int NewVal);

        [DispId(3)]
        void Remove(int Index);
    }
}
