/*
 * Declares the COM contract for a disc drive object: read-only properties report the device's
 * identity, capabilities, speeds and readiness, and methods eject, load, erase, burn, extract and
 * inspect media. Every member is an InternalCall with no managed body, so each call goes straight
 * to the COM object through its vtable slot, or by DispId through IDispatch. Strings cross as
 * BSTR, object arguments as COM interface pointers, and option values as VARIANT. No state is kept
 * on the managed side.
 */
namespace TorsaVel
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Dual interface: tlbimp-style vtable order matters, so every member is declared here in
    /// type-library order, including those inherited from IEllemexDrive2, because a ComImport
    /// interface does not take its slots from its base interface. Reordering, inserting or removing
    /// a member shifts every later slot, and early-bound calls then land on the wrong native
    /// method.
    /// </summary>
    [Guid("88392318-CA6A-48D7-ADE8-ED3A3B0F2400")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface IEllemexDrive3 : IEllemexDrive2
    {
        /// <summary>
        /// DispIds 1 through 15 are read-only properties, and each getter repeats its property's
        /// DispId. A BStr return is turned into a managed string by the marshaler, which also frees
        /// the native BSTR.
        /// </summary>
        [DispId(1)]
        string DeviceName { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)][return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(2)]
        string HostAdapterName { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)][return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(3)]
        int HostAdapterNo { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] get; }

        [DispId(4)]
        int DeviceID { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] get; }

        /// <summary>
        /// Enum-typed members such as this one marshal as their underlying integer value.
        /// </summary>
        [DispId(5)]
        ELLEMEX_SCSI_DEVTYPE DevType { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] get; }

        [DispId(6)]
        string DriveLetter { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)][return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(7)]
        ELLEMEX_CAPABILITIES Capabilities { [MethodImpl(MethodImplOptions.InternalCall), DispId(7)] get; }

        [DispId(8)]
        EllemexSpeeds ReadSpeeds { [MethodImpl(MethodImplOptions.InternalCall), DispId(8)][return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(9)]
        EllemexSpeeds WriteSpeeds { [MethodImpl(MethodImplOptions.InternalCall), DispId(9)][return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// A bool with no MarshalAs in a COM interface is marshaled as VARIANT_BOOL.
        /// </summary>
        [DispId(10)]
        bool DeviceReady { [MethodImpl(MethodImplOptions.InternalCall), DispId(10)] get; }

        /// <summary>
        /// IndexerName gives the indexer the metadata name CDRWErasingTime, so its accessor matches
        /// the type-library property, yet C# callers still write drive[true] or drive[false] to
        /// choose the Quick variant.
        /// </summary>
        [DispId(11), IndexerName("CDRWErasingTime")]
        int this[[In] bool Quick] { [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] get; }

        [DispId(12)]
        string BufUnderrunProtName { [MethodImpl(MethodImplOptions.InternalCall), DispId(12)][return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(13)]
        int MandatoryBUPSpeed { [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] get; }

        [DispId(14)]
        int MediaSupport { [MethodImpl(MethodImplOptions.InternalCall), DispId(14)] get; }

        [DispId(15)]
        int DriveBufferSize { [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] get; }

        /// <summary>
        /// A parameterized property with two arguments, declared as an explicit accessor method.
        /// SpecialName flags it as an accessor in metadata, and C# code calls it as an ordinary
        /// method.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall), SpecialName][return: MarshalAs(UnmanagedType.Interface)]
        EllemexSpeeds get_AvailableSpeeds([In] ELLEMEX_ACCESSTYPE accessType, [In] ELLEMEX_MEDIA_TYPE nmt);
        /// <summary>
        /// Without PreserveSig, a failing HRESULT from any of these methods is thrown as an
        /// exception, and a declared return value is the native [out, retval] argument.
        /// </summary>
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
        void EjectCD();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        void LoadCD();
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
        int EraseCDRW([In] bool Quick);
        /// <summary>
        /// DispId 20 is 0x14, so the numbering runs on from 0x13 to 0x15 even though it is written
        /// in decimal. The same holds for 30 (0x1e) and 40 (0x28). The track position and length
        /// are given in blocks, and the output path crosses as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        void DAE([In] int TrackStartBlock, [In] int TrackLengthInBlocks, [In, MarshalAs(UnmanagedType.BStr)] string Filename, [In] int Speed);
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
        void CDInfo([In] ELLEMEX_CDINFO_FLAGS Flags);
        /// <summary>
        /// The video items, ISO track and any other interface arguments are passed as COM interface
        /// pointers.
        /// </summary>
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnVideoCD([In, MarshalAs(UnmanagedType.Interface)] EllemexVideoItems VideoItems, [In] bool SuperVideoCD, [In, MarshalAs(UnmanagedType.BStr)] string TempPath, [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnImage([In, MarshalAs(UnmanagedType.BStr)] string ImageFilename, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)]
        void ImportIsoTrack([In] int TrackNumber, [In] ELLEMEX_IMPORT_ISO_TRACK_FLAGS dwFlags);
        /// <summary>
        /// The argument order must match the native signature exactly, because the marshaler pushes
        /// the arguments by position, not by name.
        /// </summary>
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnFreestyleCD([In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In, MarshalAs(UnmanagedType.BStr)] string Artist, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] bool CDExtra, [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In, MarshalAs(UnmanagedType.Interface)] EllemexFreestyleTracks FreestyleTracks, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnIsoAudioCD([In, MarshalAs(UnmanagedType.BStr)] string Artist, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] bool CDExtra, [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In, MarshalAs(UnmanagedType.Interface)] EllemexAudioTracks AudioTracks, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnFileSystemContent([In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)]
        void WaitForMedia([In] ELLEMEX_MEDIA_TYPE MediaType, [In] ELLEMEX_BURN_FLAGS BurnFlags, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp pCDStamp);
        /// <summary>
        /// UnmanagedType.Struct on an object argument marshals it as a VARIANT, so the managed
        /// value's type decides which VARIANT type the native side receives.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        void SetDeviceOption([In] ELLEMEX_DEVICE_OPTION deviceOption, [MarshalAs(UnmanagedType.Struct), In] object varOption);
        /// <summary>
        /// The VARIANT the native side returns is converted back into a boxed managed value, and
        /// the caller casts it to the type that fits the option.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)][return: MarshalAs(UnmanagedType.Struct)]
        object GetDeviceOption([In] ELLEMEX_DEVICE_OPTION deviceOption);
        /// <summary>
        /// The drive error is the method's return value, separate from the HRESULT, so a call can
        /// succeed and still report a drive error here.
        /// </summary>
        [DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall)]
        ELLEMEX_DRIVE_ERROR UpdateDeviceInfo([In] ELLEMEX_MEDIA_TYPE MediaType);
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)]
        int EraseDisc([In] bool Quick, [In] ELLEMEX_ERASE_MODE eraseMode);
        [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall)]
        void EnableStatusCallback([In] ELLEMEX_DRIVESTATUS_TYPE driveStatus, [In] bool bEnable);
        /// <summary>
        /// The supported modes are reported as a plain int, while CreateBlockReader and
        /// CreateBlockWriter take a single AccessMode value.
        /// </summary>
        [DispId(0x22)]
        int SupportedAccessModes { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] get; }

        /// <summary>
        /// ComAliasName only records the type-library alias name for the parameter type and does
        /// not change how the value is marshaled.
        /// </summary>
        [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        EllemexFileSystemBlock CreateBlockReader([In, ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);
        [DispId(0x24), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        IEllemexFileSystemBlockWriter CreateBlockWriter([In, ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);
        [DispId(0x25)]
        ELLEMEX_MEDIA_TYPE MediaReadSupport { [DispId(0x25), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// A later slot that repeats the BurnVideoCD arguments and adds a resolution. Both versions
        /// stay because removing either would shift every later slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)]
        void BurnVideoCD2([In, MarshalAs(UnmanagedType.Interface)] EllemexVideoItems VideoItems, [In] bool SuperVideoCD, [In, MarshalAs(UnmanagedType.BStr)] string TempPath, [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In, ComAliasName("TorsaVel.ELLEMEX_VIDEO_RESOLUTION")] ELLEMEX_VIDEO_RESOLUTION resolution);
        /// <summary>
        /// Takes the same arguments as WaitForMedia plus an extra flags value, in a separate slot.
        /// </summary>
        [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)]
        void WaitForDisc([In] ELLEMEX_MEDIA_TYPE MediaType, [In] ELLEMEX_BURN_FLAGS BurnFlags, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp pCDStamp, [In, ComAliasName("TorsaVel.ELLEMEX_WAIT_FOR_DISC_FLAGS")] ELLEMEX_WAIT_FOR_DISC_FLAGS Flags);
        [DispId(40), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        EllemexVMSInfo GetVMSInfo();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)]
        void EstimateTrackSize([In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In, ComAliasName("TorsaVel.ELLEMEX_ESTIMATE_FLAGS")] ELLEMEX_ESTIMATE_FLAGS Flags, [In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemTrackOptions pOptions);
        /// <summary>
        /// Like BurnImage with an added media type, and kept in its own later slot.
        /// </summary>
        [DispId(0x2a), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnImage2([In, MarshalAs(UnmanagedType.BStr)] string ImageFilename, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE MediaType);
        /// <summary>
        /// The last slot. New native members can only be mirrored by appending them after this
        /// line, in type-library order.
        /// </summary>
        [DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall)]
        void InitImageRecorder([In, MarshalAs(UnmanagedType.BStr)] string imageFilePath, [In] ELLEMEX_MEDIA_TYPE MediaType);
    }
}
