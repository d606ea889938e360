/*
 * Declares a read-only dual COM collection of IEllemexRoboDriver interfaces. Items are reached by
 * index or by enumeration, and Count gives the size; there are no Add or Remove members.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("8E4DFC7F-7697-478C-B3DF-8299B8642501")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexRoboDrivers : System.Collections.IEnumerable {

        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IEllemexRoboDriver Item(
                        int Index);

        /// <summary>
        /// Count uses dispatch ID 1, which Add uses in the changeable collections. Dispatch IDs are
        /// scoped to each interface, so these do not clash.
        /// </summary>
        int Count { [DispId(1)] get; }
    }
}
