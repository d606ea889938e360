/*
 * Declares a read-only COM dual interface describing one robot driver, with each property bound to
 * a fixed DISPID.
 */
namespace TorsaVel {
    using System.Runtime.InteropServices;
    using System;


    /// <summary>
    /// Read-only description of a disc-robot driver.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("37D3454C-D420-4031-9979-F4E7042D3B2F")]
    [ComImport()]
    public interface IEllemexRoboDriver {

        string Identifier { [DispId(1)] get; }

        /// <summary>
        /// Declaration order fixes the vtable slots, so these three getters must keep their places.
        /// </summary>
        int VersionNumber { [DispId(2)] get; }

        string DLLName { [DispId(3)] get; }
    }
}
