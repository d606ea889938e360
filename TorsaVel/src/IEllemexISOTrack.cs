/*
 * Declares a hidden dual COM interface for a track with a read-write name, root folder and burn
 * options. Each property declares set before get, and that order is part of the vtable layout.
 */
namespace TorsaVel {
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("FEC5F6B1-A15A-11D4-8250-9C9E8B000000")]
    [ComImport()]
    public interface IEllemexISOTrack {

        string Name { [DispId(1)] set; [DispId(1)] get; }

        EllemexFolder RootFolder { [DispId(2)] set; [DispId(2)] get; }

        ELLEMEX_BURN_OPTIONS BurnOptions { [DispId(3)] set; [DispId(3)] get; }
    }
}
