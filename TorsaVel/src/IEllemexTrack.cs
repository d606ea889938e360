/*
 * Declares a dual COM interface of read-only track properties. These cover session and track
 * numbers, track type, starting block and length in blocks, plus artist, title and ISRC text.
 */
namespace TorsaVel {
    using System.Runtime.InteropServices;
    using System;


    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("82122A91-959C-11D4-821E-2A4052000000")]
    [ComImport()]
    public interface IEllemexTrack {

        int SessionNumber { [DispId(1)] get; }

        int TrackNumber { [DispId(2)] get; }

        ELLEMEX_TRACK_TYPE TrackType { [DispId(3)] get; }

        int TrackStartBlk { [DispId(4)] get; }

        int TrackLengthInBlks { [DispId(5)] get; }

        string Artist { [DispId(6)] get; }

        string Title { [DispId(7)] get; }

        string ISRC { [DispId(8)] get; }
    }
}
