/*
 * Declares a dual COM interface that gives out session objects by position and through a COM
 * enumerator. It offers no member to change its contents.
 */
namespace TorsaVel {
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System;


    /// <summary>
    /// Read-only collection whose items are EllemexVMSSession objects.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("DDF6F811-05AB-48AE-9404-0F65C74A563E")]
    [ComImport()]
    [DefaultMember("Item")]
    public interface IEllemexVMSInfo : System.Collections.IEnumerable {

        /// <summary>
        /// Dispatch ID -4 identifies the enumerator, and the marshaler converts the COM
        /// IEnumVARIANT into an IEnumerator for .NET callers.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// MarshalAs Interface returns each session as a COM interface pointer wrapped for managed
        /// use.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EllemexVMSSession Item(
                        int Index);
    }
}
