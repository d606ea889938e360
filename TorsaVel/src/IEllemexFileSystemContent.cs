/*
 * Declares a hidden dual COM interface that exposes a read-only name and a root directory object
 * for file-system content.
 */
namespace TorsaVel {
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("DF5AD3B0-60EE-4C5E-B6E1-732296BBC24B")]
    [ComImport()]
    public interface IEllemexFileSystemContent {

        string Name { [DispId(1)] get; }

        IEllemexDirectory Root { [DispId(2)] get; }
    }
}
