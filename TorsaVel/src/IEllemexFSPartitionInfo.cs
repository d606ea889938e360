/*
 * Declares a dual COM interface with a single member about a partition number.
 */
namespace TorsaVel
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [ComImport, Guid("D631EDD3-FBE9-4121-B2F2-671BD92F1180"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IEllemexFSPartitionInfo
    {
        /// <summary>
        /// Returns void, so any value this member produces can only come back through the int
        /// passed by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void PartitionNumber([In] ref int piNumber);
    }
}
