/*
 * Declares drive operations whose bodies all live in a native COM object: every member is
 * InternalCall, so no managed code runs. The interface is dual, so each member can be reached
 * through the vtable and also through IDispatch by its DispId. No member is marked PreserveSig, so
 * a failing HRESULT becomes an exception, and a declared return type is the native out-retval, not
 * the HRESULT. Strings cross as BSTRs, object parameters as VARIANTs and interface parameters as
 * COM pointers. The BAO members pass no handle between them, so any order they rely on is kept as
 * state inside the native drive object.
 */
namespace TorsaVel
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// COM interface extending IEllemexDrive5; the method order here fixes the vtable slots, so
    /// members must not be reordered, inserted or removed.
    /// </summary>
    [ComImport, Guid("31928EE4-8847-49FD-9CD6-2B3D6BD073D9"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IEllemexDrive6 : IEllemexDrive5
    {
        /// <summary>
        /// SpecialName marks this as the getter of a property that takes two arguments (access type
        /// and media type). C# cannot declare such a named property, so C# callers call
        /// get_AvailableSpeeds directly as a method.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x10)]
        EllemexSpeeds get_AvailableSpeeds([In] ELLEMEX_ACCESSTYPE accessType, [In] ELLEMEX_MEDIA_TYPE nmt);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)]
        void EjectCD();
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
        void LoadCD();
        /// <summary>
        /// The int is the native out-retval, not a status HRESULT; failures arrive as exceptions
        /// instead. An unattributed bool such as Quick is marshaled to COM as a VARIANT_BOOL.
        /// </summary>
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
        int EraseCDRW([In] bool Quick);
        /// <summary>
        /// The decimal DispId 20 equals 0x14, so the ids still run on from 0x13; the same mix of
        /// decimal and hex appears at 30 (0x1E), 40 (0x28) and 50 (0x32).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        void DAE([In] int TrackStartBlock, [In] int TrackLengthInBlocks, [In, MarshalAs(UnmanagedType.BStr)] string Filename, [In] int Speed);
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
        void CDInfo([In] ELLEMEX_CDINFO_FLAGS Flags);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        void BurnVideoCD(
             [In, MarshalAs(UnmanagedType.Interface)] EllemexVideoItems VideoItems, [In] bool SuperVideoCD, [In, MarshalAs(UnmanagedType.BStr)] string TempPath,
             [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnImage([In, MarshalAs(UnmanagedType.BStr)] string ImageFilename, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x18)]
        void ImportIsoTrack([In] int TrackNumber, [In] ELLEMEX_IMPORT_ISO_TRACK_FLAGS dwFlags);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x19)]
        void BurnFreestyleCD(
             [In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent,
             [In, MarshalAs(UnmanagedType.BStr)] string Artist, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] bool CDExtra,
             [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In, MarshalAs(UnmanagedType.Interface)] EllemexFreestyleTracks FreestyleTracks,
             [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed,
             [In] ELLEMEX_MEDIA_TYPE Type);
        /// <summary>
        /// Takes the same parameters as BurnFreestyleCD, in the same positions, except that
        /// pContent is dropped and FreestyleTracks is replaced by AudioTracks.
        /// </summary>
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnIsoAudioCD(
             [In, MarshalAs(UnmanagedType.BStr)] string Artist, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] bool CDExtra,
             [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In, MarshalAs(UnmanagedType.Interface)] EllemexAudioTracks AudioTracks,
             [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed,
             [In] ELLEMEX_MEDIA_TYPE Type);
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnFileSystemContent(
             [In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed,
             [In] ELLEMEX_MEDIA_TYPE Type);
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)]
        void WaitForMedia(
             [In] ELLEMEX_MEDIA_TYPE MediaType, [In] ELLEMEX_BURN_FLAGS BurnFlags, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp pCDStamp);
        /// <summary>
        /// varOption becomes a VARIANT whose type follows the runtime type of the boxed value: an
        /// int gives VT_I4, a string VT_BSTR and a bool VT_BOOL. GetDeviceOption hands its VARIANT
        /// back as the matching .NET type, so callers must cast its result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)]
        void SetDeviceOption([In] ELLEMEX_DEVICE_OPTION deviceOption, [In, MarshalAs(UnmanagedType.Struct)] object varOption);
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(30), MethodImpl(MethodImplOptions.InternalCall)]
        object GetDeviceOption([In] ELLEMEX_DEVICE_OPTION deviceOption);
        /// <summary>
        /// Two separate failure channels exist here: a failing HRESULT throws, while a drive
        /// problem the native side reports as a value comes back as the returned enum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)]
        ELLEMEX_DRIVE_ERROR UpdateDeviceInfo([In] ELLEMEX_MEDIA_TYPE MediaType);
        /// <summary>
        /// Same shape as EraseCDRW, with an erase mode added; the int is again the out-retval.
        /// </summary>
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)]
        int EraseDisc([In] bool Quick, [In] ELLEMEX_ERASE_MODE eraseMode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        void EnableStatusCallback([In] ELLEMEX_DRIVESTATUS_TYPE driveStatus, [In] bool bEnable);
        /// <summary>
        /// The reader and writer factories take the same AccessMode but return different interface
        /// types. ComAliasName only records the type library alias of the parameter type and does
        /// not change marshaling.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x23), MethodImpl(MethodImplOptions.InternalCall)]
        EllemexFileSystemBlock CreateBlockReader([In, ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x24), MethodImpl(MethodImplOptions.InternalCall)]
        IEllemexFileSystemBlockWriter CreateBlockWriter([In, ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);
        /// <summary>
        /// Takes BurnVideoCD's six parameters in the same order, plus a resolution. Because it is a
        /// separate method with its own DispId and slot, existing BurnVideoCD callers are
        /// unaffected.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)]
        void BurnVideoCD2(
             [In, MarshalAs(UnmanagedType.Interface)] EllemexVideoItems VideoItems, [In] bool SuperVideoCD, [In, MarshalAs(UnmanagedType.BStr)] string TempPath,
             [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed,
             [In, ComAliasName("TorsaVel.ELLEMEX_VIDEO_RESOLUTION")] ELLEMEX_VIDEO_RESOLUTION resolution);
        /// <summary>
        /// Takes WaitForMedia's three parameters in the same order, plus a flags value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)]
        void WaitForDisc(
             [In] ELLEMEX_MEDIA_TYPE MediaType, [In] ELLEMEX_BURN_FLAGS BurnFlags, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp pCDStamp,
             [In, ComAliasName("TorsaVel.ELLEMEX_WAIT_FOR_DISC_FLAGS")] ELLEMEX_WAIT_FOR_DISC_FLAGS Flags);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
        EllemexVMSInfo GetVMSInfo();
        [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall)]
        void EstimateTrackSize(
             [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack,
             [In, ComAliasName("TorsaVel.ELLEMEX_ESTIMATE_FLAGS")] ELLEMEX_ESTIMATE_FLAGS Flags,
             [In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemTrackOptions pOptions);
        /// <summary>
        /// Takes BurnImage's parameters plus a trailing media type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)]
        void BurnImage2([In, MarshalAs(UnmanagedType.BStr)] string ImageFilename, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE MediaType);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2b)]
        void InitImageRecorder([In, MarshalAs(UnmanagedType.BStr)] string imageFilePath, [In] ELLEMEX_MEDIA_TYPE MediaType);
        [DispId(0x2c), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnAtOnce(
             [In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In, MarshalAs(UnmanagedType.BStr)] string bstrTempDirectory,
             [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        /// <summary>
        /// Takes exactly the parameters of BurnAtOnce. The BAO members that follow pass no handle
        /// back, so they can only act on state this call leaves inside the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2d)]
        void BAOCreateHandle(
             [In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In, MarshalAs(UnmanagedType.BStr)] string bstrTempDirectory,
             [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        /// <summary>
        /// Two results come back: a status enum as the retval, and an offset written through
        /// plOffset.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2e)]
        ELLEMEX_BURN_ERROR BAOOpenFile([In, MarshalAs(UnmanagedType.BStr)] string bstrName, out int plOffset);
        /// <summary>
        /// varBuffer travels as a VARIANT, so a byte[] goes as a SAFEARRAY of VT_UI1. The byte
        /// count is passed separately from the array's own length. No handle or name is passed, so
        /// the call acts on whatever the native object currently holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2f)]
        void BAOWriteToFile([In, MarshalAs(UnmanagedType.Struct)] object varBuffer, [In] int lNumberOfBytesToWrite);
        [DispId(0x30), MethodImpl(MethodImplOptions.InternalCall)]
        ELLEMEX_BURN_ERROR BAOCloseFile();
        [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall)]
        void BAOCloseHandle([In, ComAliasName("TorsaVel.ELLEMEX_BAO_FLAGS")] ELLEMEX_BAO_FLAGS Flags);
        /// <summary>
        /// Thirteen positional parameters, six of them bools and three of them ints. Swapping two
        /// bools, or lReadSpeed with Speed, still compiles but changes meaning. pDriveSource is
        /// typed as the base IEllemexDrive, so any drive interface deriving from it can be passed.
        /// </summary>
        [DispId(50), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnDiscCopy(
             [In, MarshalAs(UnmanagedType.Interface)] IEllemexDrive pDriveSource, [In] bool bOnTheFly,
             [In, MarshalAs(UnmanagedType.BStr)] string bstrImageFilePath, [In] bool bDeleteImage, [In] int lReadSpeed, [In] int lNumberOfRetries,
             [In] bool bIgnoreDataReadErrors, [In] bool bIgnoreAudioReadErrors, [In] bool bReadIsrcAndMediaCatalogNo, [In] bool bRawReadMode,
             [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);
        [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall)]
        void BurnNVAPI([In, MarshalAs(UnmanagedType.Interface)] EllemexVisionAPI.IEllemexBurnContext pBurnContext, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        /// <summary>
        /// Both Robo members return their status as an enum retval, so a non-success code arrives
        /// as a value rather than as an exception.
        /// </summary>
        [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall)]
        [return: ComAliasName("TorsaVel.NEROAPI_ROBO_ERROR")]
        NEROAPI_ROBO_ERROR AssociateRobo(
             [In, MarshalAs(UnmanagedType.BStr)] string bstrRoboIdentifier,
             [In, ComAliasName("TorsaVel.ELLEMEX_COMMNODE_TYPE")] ELLEMEX_COMMNODE_TYPE port, [In] int lPortNum);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x36)]
        [return: ComAliasName("TorsaVel.NEROAPI_ROBO_ERROR")]
        NEROAPI_ROBO_ERROR SetRoboFlag(
             [In, ComAliasName("TorsaVel.ELLEMEX_ROBO_FLAG")] ELLEMEX_ROBO_FLAG roboFlag, [In] int lRoboValue);
    }
}
