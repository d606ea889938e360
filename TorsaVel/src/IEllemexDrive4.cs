/*
 * Gives .NET code a typed view of a native COM drive object, so it can read the drive's properties
 * and start erase, extraction, image and burn operations on it. The interface is both ComImport
 * and dual. The runtime can therefore reach each member through the vtable, in declaration order,
 * or through IDispatch by its DispId. Here the DispIds run from 1 to 49 in that same order. No
 * member has a managed body: every method and accessor is an InternalCall with Runtime code type,
 * so the CLR marshals the arguments and forwards the call to the wrapped native object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TorsaVel
{
    /// <summary>
    /// A cast from a runtime-callable wrapper to this interface works only if the native object
    /// answers QueryInterface for this IID. Otherwise the cast throws InvalidCastException, so the
    /// Guid must match the native interface exactly.
    /// </summary>
    [ComImport, Guid("89AD09DF-F1F1-43BD-A05A-6B3B5DCD1B1E")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IEllemexDrive4 : IEllemexDrive3
    {
        /// <summary>
        /// Members marked "new" redeclare what IEllemexDrive3 already has so that this interface's
        /// vtable lists every slot itself; dropping one shifts every later slot and calls the wrong
        /// native method.
        /// </summary>
        [DispId(1)]
        new string DeviceName { [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        /// <summary>
        /// String properties come back as BSTRs, which the marshaler copies into managed strings
        /// and then frees. Callers get ordinary immutable strings and do not manage native memory.
        /// </summary>
        [DispId(2)]
        new string HostAdapterName { [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(3)]
        new int HostAdapterNo { [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(4)]
        new int DeviceID { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(5)]
        new ELLEMEX_SCSI_DEVTYPE DevType { [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(6)]
        new string DriveLetter { [DispId(6)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(7)]
        new ELLEMEX_CAPABILITIES Capabilities { [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        /// <summary>
        /// MarshalAs Interface wraps the returned pointer in a runtime-callable wrapper. The native
        /// speed list stays referenced until that wrapper is released or collected.
        /// </summary>
        [DispId(8)]
        new EllemexSpeeds ReadSpeeds { [DispId(8)] [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(9)]
        new EllemexSpeeds WriteSpeeds { [DispId(9)] [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(10)]
        new bool DeviceReady { [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        /// <summary>
        /// IndexerName stores this bool-keyed indexer under the name CDRWErasingTime in metadata.
        /// C# callers still read it as drive[true] or drive[false], and each read is a separate
        /// native call with DispId 11.
        /// </summary>
        [DispId(11), IndexerName("CDRWErasingTime")]
        new int this[[In] bool Quick] { [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(12)]
        new string BufUnderrunProtName { [DispId(12)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(13)]
        new int MandatoryBUPSpeed { [DispId(13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(14)]
        new int MediaSupport { [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        [DispId(15)]
        new int DriveBufferSize { [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        /// <summary>
        /// C# has no named parameterized properties, so this accessor is declared as a plain
        /// method. SpecialName and the get_ prefix keep it matched to a COM property getter that
        /// takes an access type and a media type.
        /// </summary>
        [DispId(16)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new EllemexSpeeds get_AvailableSpeeds([In] ELLEMEX_ACCESSTYPE accessType, [In] ELLEMEX_MEDIA_TYPE nmt);
        /// <summary>
        /// PreserveSig is not set anywhere in this interface. A failing HRESULT from any member
        /// therefore surfaces as a managed exception, such as COMException, instead of a return
        /// value.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void EjectCD();
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void LoadCD();
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new int EraseCDRW([In] bool Quick);
        /// <summary>
        /// Start and length are counted in blocks, not bytes. The file name crosses as a BSTR, and
        /// a null string arrives on the native side as a null BSTR.
        /// </summary>
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void DAE([In] int TrackStartBlock, [In] int TrackLengthInBlocks, [In, MarshalAs(UnmanagedType.BStr)] string Filename, [In] int Speed);
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void CDInfo([In] ELLEMEX_CDINFO_FLAGS Flags);
        /// <summary>
        /// Interface-typed arguments such as VideoItems and ISOTrack are passed as COM interface
        /// pointers. A managed null becomes a null pointer, and the native side decides whether
        /// that is accepted.
        /// </summary>
        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BurnVideoCD([In, MarshalAs(UnmanagedType.Interface)] EllemexVideoItems VideoItems, [In] bool SuperVideoCD, [In, MarshalAs(UnmanagedType.BStr)] string TempPath, [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        [DispId(23)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BurnImage([In, MarshalAs(UnmanagedType.BStr)] string ImageFilename, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void ImportIsoTrack([In] int TrackNumber, [In] ELLEMEX_IMPORT_ISO_TRACK_FLAGS dwFlags);
        /// <summary>
        /// The ten parameters are matched to the native method by position, not by name. Adding,
        /// removing or reordering one breaks the call even though the C# still compiles.
        /// </summary>
        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BurnFreestyleCD([In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In, MarshalAs(UnmanagedType.BStr)] string Artist, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] bool CDExtra, [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In, MarshalAs(UnmanagedType.Interface)] EllemexFreestyleTracks FreestyleTracks, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);
        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BurnIsoAudioCD([In, MarshalAs(UnmanagedType.BStr)] string Artist, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] bool CDExtra, [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In, MarshalAs(UnmanagedType.Interface)] EllemexAudioTracks AudioTracks, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);
        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BurnFileSystemContent([In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);
        [DispId(28)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void WaitForMedia([In] ELLEMEX_MEDIA_TYPE MediaType, [In] ELLEMEX_BURN_FLAGS BurnFlags, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp pCDStamp);
        /// <summary>
        /// Because the parameter is marshaled as UnmanagedType.Struct, varOption is sent as a
        /// VARIANT whose type follows the managed value's type. For example, an int becomes VT_I4
        /// and a string becomes VT_BSTR, so the caller must box the type the chosen option expects.
        /// </summary>
        [DispId(29)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void SetDeviceOption([In] ELLEMEX_DEVICE_OPTION deviceOption, [In, MarshalAs(UnmanagedType.Struct)] object varOption);
        /// <summary>
        /// The VARIANT result is converted back to a boxed managed object. Callers must cast it to
        /// the type matching deviceOption, and a wrong cast throws InvalidCastException.
        /// </summary>
        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        new object GetDeviceOption([In] ELLEMEX_DEVICE_OPTION deviceOption);
        /// <summary>
        /// Errors are reported through the returned ELLEMEX_DRIVE_ERROR, which callers should check.
        /// </summary>
        [DispId(31)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new ELLEMEX_DRIVE_ERROR UpdateDeviceInfo([In] ELLEMEX_MEDIA_TYPE MediaType);
        [DispId(32)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new int EraseDisc([In] bool Quick, [In] ELLEMEX_ERASE_MODE eraseMode);
        [DispId(33)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void EnableStatusCallback([In] ELLEMEX_DRIVESTATUS_TYPE driveStatus, [In] bool bEnable);
        [DispId(34)]
        new int SupportedAccessModes { [DispId(34), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        /// <summary>
        /// CreateBlockReader and CreateBlockWriter are the only members here without "new", so they
        /// are the slots this interface adds over IEllemexDrive3, placed between DispId 34 and 37 in
        /// vtable order.
        /// </summary>
        [DispId(35), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EllemexFileSystemBlock CreateBlockReader([In, ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);
        /// <summary>
        /// ComAliasName only records the type-library alias, and AccessMode still marshals as its
        /// underlying integer. Only the writer is returned as an interface type, while the reader
        /// is returned as EllemexFileSystemBlock.
        /// </summary>
        [DispId(36), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IEllemexFileSystemBlockWriter CreateBlockWriter([In, ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);
        [DispId(37)]
        new ELLEMEX_MEDIA_TYPE MediaReadSupport { [DispId(37), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Takes BurnVideoCD's parameters in the same order, with a resolution added at the end. It
        /// has its own DispId and slot, so the two are separate entry points and neither call is
        /// routed to the other.
        /// </summary>
        [DispId(38)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BurnVideoCD2([In, MarshalAs(UnmanagedType.Interface)] EllemexVideoItems VideoItems, [In] bool SuperVideoCD, [In, MarshalAs(UnmanagedType.BStr)] string TempPath, [In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In, ComAliasName("TorsaVel.ELLEMEX_VIDEO_RESOLUTION")] ELLEMEX_VIDEO_RESOLUTION resolution);
        /// <summary>
        /// Takes WaitForMedia's three parameters plus a flags value, and it is a separate native
        /// entry point with DispId 39.
        /// </summary>
        [DispId(39)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void WaitForDisc([In] ELLEMEX_MEDIA_TYPE MediaType, [In] ELLEMEX_BURN_FLAGS BurnFlags, [In, MarshalAs(UnmanagedType.Interface)] EllemexCDStamp pCDStamp, [In, ComAliasName("TorsaVel.ELLEMEX_WAIT_FOR_DISC_FLAGS")] ELLEMEX_WAIT_FOR_DISC_FLAGS Flags);
        /// <summary>
        /// The result is a runtime-callable wrapper over a native object. Marshal.ReleaseComObject
        /// can drop the native reference early instead of waiting for garbage collection.
        /// </summary>
        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        new EllemexVMSInfo GetVMSInfo();
        [DispId(41)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void EstimateTrackSize([In, MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In, ComAliasName("TorsaVel.ELLEMEX_ESTIMATE_FLAGS")] ELLEMEX_ESTIMATE_FLAGS Flags, [In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemTrackOptions pOptions);
        /// <summary>
        /// Same as BurnImage with an explicit media type added as the last argument. Both remain
        /// callable, each through its own DispId.
        /// </summary>
        [DispId(42)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BurnImage2([In, MarshalAs(UnmanagedType.BStr)] string ImageFilename, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE MediaType);
        [DispId(43)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void InitImageRecorder([In, MarshalAs(UnmanagedType.BStr)] string imageFilePath, [In] ELLEMEX_MEDIA_TYPE MediaType);
        /// <summary>
        /// BurnAtOnce and BAOCreateHandle take the same four parameters in the same order. Only the
        /// DispId and the vtable slot tell them apart.
        /// </summary>
        [DispId(44)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BurnAtOnce([In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In, MarshalAs(UnmanagedType.BStr)] string bstrTempDirectory, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        [DispId(45)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BAOCreateHandle([In, MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In, MarshalAs(UnmanagedType.BStr)] string bstrTempDirectory, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);
        /// <summary>
        /// Failure comes back as the returned ELLEMEX_BURN_ERROR as well as through COM errors, so
        /// callers should check the value; plOffset is only an out value from the native side.
        /// </summary>
        [DispId(46)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new ELLEMEX_BURN_ERROR BAOOpenFile([In, MarshalAs(UnmanagedType.BStr)] string bstrName, out int plOffset);
        /// <summary>
        /// varBuffer is sent as a VARIANT, so a byte[] is marshaled as a SAFEARRAY of bytes. The
        /// byte count is a separate argument that no managed code here checks against the array
        /// length.
        /// </summary>
        [DispId(47)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BAOWriteToFile([In, MarshalAs(UnmanagedType.Struct)] object varBuffer, [In] int lNumberOfBytesToWrite);
        /// <summary>
        /// Like BAOOpenFile, this reports its outcome through the returned ELLEMEX_BURN_ERROR. A
        /// failing HRESULT still throws before any value is returned.
        /// </summary>
        [DispId(48)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new ELLEMEX_BURN_ERROR BAOCloseFile();
        /// <summary>
        /// The flags are passed as the enum's underlying integer. ComAliasName affects only
        /// type-library metadata, not how the value is marshaled.
        /// </summary>
        [DispId(49)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void BAOCloseHandle([In, ComAliasName("TorsaVel.ELLEMEX_BAO_FLAGS")] ELLEMEX_BAO_FLAGS Flags);
    }
}
