/*
 * Declares a dual COM interface that reads file content into a VARIANT supplied by the caller.
 */
namespace TorsaVel
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [ComImport, Guid("42271918-62C2-4D93-A632-7A044858B92C"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IEllemexFileContent
    {
        /// <summary>
        /// pVar is marshaled both in and out as a VARIANT, so the native side may replace its
        /// contents; the int is the out-retval.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        int Read([In, Out, MarshalAs(UnmanagedType.Struct)] ref object pVar, [In] int lLength);
    }
}
