/*
 * Exposes a native collection of drives to .NET, reachable by index through Item and by foreach
 * through GetEnumerator.
 */
namespace TorsaVel
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [ComImport, Guid("3F0F9F13-92CE-11D4-8215-08CB77000000"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), DefaultMember("Item")]
    public interface IEllemexDrives : IEnumerable
    {
        /// <summary>
        /// DispId 0 is the IDispatch default member, matching DefaultMember("Item"), so late-bound
        /// callers can index the collection directly.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
        IEllemexDrive Item([In] int Index);
        /// <summary>
        /// DispId -4 is the standard new-enum id; the custom marshaler wraps the native
        /// IEnumVARIANT as a .NET IEnumerator so foreach works.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall)]
        IEnumerator GetEnumerator();
    }
}
