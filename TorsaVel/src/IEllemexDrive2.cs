/*
 * Declares the managed view of a COM drive object that extends IEllemexDrive. The runtime does not
 * implement this interface itself; it forwards each call to a COM object through the interface
 * identified by the GUID. Because the interface is marked dual, its members can be reached in two
 * ways: early-bound through the vtable in declaration order, and late-bound through IDispatch
 * using the DispId numbers 1 to 36. Strings cross as BSTRs, interface-typed values as interface
 * pointers and object values as VARIANTs, so callers pass ordinary managed values and the
 * marshaler converts them on every call.
 */
namespace TorsaVel {
  /// <summary>
  /// ComImport together with the Guid makes this a declaration only. Casting a COM object to this
  /// type issues a QueryInterface for that GUID, and the cast throws InvalidCastException if the
  /// object does not support it.
  /// </summary>
  [System.Runtime.InteropServices.ComImport()]
  [System.Runtime.InteropServices.Guid("B57881C4-0629-42A9-85D5-68E9A12430E2")]
  [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
  public interface IEllemexDrive2 : IEllemexDrive {
    
    /// <summary>
    /// Each property carries the same DispId on itself and on its getter. Late-bound callers look
    /// members up by these numbers, so the two must match and every number must stay unique within
    /// the interface.
    /// </summary>
    [System.Runtime.InteropServices.DispId(1)]
    string DeviceName {
      [System.Runtime.InteropServices.DispId(1)]
      [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
      get;
    }
    
    [System.Runtime.InteropServices.DispId(2)]
    string HostAdapterName {
      [System.Runtime.InteropServices.DispId(2)]
      [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
      get;
    }
    
    [System.Runtime.InteropServices.DispId(3)]
    int HostAdapterNo {
      [System.Runtime.InteropServices.DispId(3)]
      get;
    }
    
    [System.Runtime.InteropServices.DispId(4)]
    int DeviceID {
      [System.Runtime.InteropServices.DispId(4)]
      get;
    }
    
    [System.Runtime.InteropServices.DispId(5)]
    ELLEMEX_SCSI_DEVTYPE DevType {
      [System.Runtime.InteropServices.DispId(5)]
      get;
    }
    
    /// <summary>
    /// The string comes back as a BSTR. The marshaler copies it into a managed string and frees the
    /// native copy, so the caller is left holding no unmanaged memory.
    /// </summary>
    [System.Runtime.InteropServices.DispId(6)]
    string DriveLetter {
      [System.Runtime.InteropServices.DispId(6)]
      [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
      get;
    }
    
    /// <summary>
    /// Arrives as the enum's underlying integer, so a value the COM side returns that has no named
    /// member still comes through unchanged.
    /// </summary>
    [System.Runtime.InteropServices.DispId(7)]
    ELLEMEX_CAPABILITIES Capabilities {
      [System.Runtime.InteropServices.DispId(7)]
      get;
    }
    
    /// <summary>
    /// The speed collection returns as an interface pointer wrapped in a runtime callable wrapper.
    /// Every read of this property makes a fresh call into the COM object rather than returning a
    /// stored managed value.
    /// </summary>
    [System.Runtime.InteropServices.DispId(8)]
    EllemexSpeeds ReadSpeeds {
      [System.Runtime.InteropServices.DispId(8)]
      [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
      get;
    }
    
    [System.Runtime.InteropServices.DispId(9)]
    EllemexSpeeds WriteSpeeds {
      [System.Runtime.InteropServices.DispId(9)]
      [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
      get;
    }
    
    /// <summary>
    /// Under COM interop defaults this bool is marshaled as a two-byte VARIANT_BOOL, so any nonzero
    /// value read back becomes true.
    /// </summary>
    [System.Runtime.InteropServices.DispId(10)]
    bool DeviceReady {
      [System.Runtime.InteropServices.DispId(10)]
      get;
    }
    
    /// <summary>
    /// IndexerName exposes this C# indexer as a parameterized property named CDRWErasingTime.
    /// Managed code reads it as drive[true] or drive[false], with the quick flag as its only
    /// argument.
    /// </summary>
    [System.Runtime.CompilerServices.IndexerName("CDRWErasingTime")]
    [System.Runtime.InteropServices.DispId(11)]
    int this[[System.Runtime.InteropServices.In()] bool Quick] {
      [System.Runtime.InteropServices.DispId(11)]
      get;
    }
    
    [System.Runtime.InteropServices.DispId(12)]
    string BufUnderrunProtName {
      [System.Runtime.InteropServices.DispId(12)]
      [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
      get;
    }
    
    [System.Runtime.InteropServices.DispId(13)]
    int MandatoryBUPSpeed {
      [System.Runtime.InteropServices.DispId(13)]
      get;
    }
    
    [System.Runtime.InteropServices.DispId(14)]
    int MediaSupport {
      [System.Runtime.InteropServices.DispId(14)]
      get;
    }
    
    [System.Runtime.InteropServices.DispId(15)]
    int DriveBufferSize {
      [System.Runtime.InteropServices.DispId(15)]
      get;
    }
    
    /// <summary>
    /// Written as a method with a getter-style name because C# cannot declare a named property that
    /// takes arguments. Both enum arguments cross as their underlying integers.
    /// </summary>
    [System.Runtime.InteropServices.DispId(16)]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
    EllemexSpeeds get_AvailableSpeeds([System.Runtime.InteropServices.In()] ELLEMEX_ACCESSTYPE accessType, [System.Runtime.InteropServices.In()] ELLEMEX_MEDIA_TYPE nmt);
    
    /// <summary>
    /// These are void COM methods without PreserveSig, so the runtime turns a failing HRESULT into
    /// a thrown exception instead of returning it.
    /// </summary>
    [System.Runtime.InteropServices.DispId(17)]
    void EjectCD();
    
    [System.Runtime.InteropServices.DispId(18)]
    void LoadCD();
    
    /// <summary>
    /// The int result is the COM method's retval. A failing HRESULT raises an exception before any
    /// number is returned.
    /// </summary>
    [System.Runtime.InteropServices.DispId(19)]
    int EraseCDRW([System.Runtime.InteropServices.In()] bool Quick);
    
    /// <summary>
    /// Filename is converted to a BSTR for the length of the call. The block start, block length
    /// and speed are all plain 32-bit integers passed by value.
    /// </summary>
    [System.Runtime.InteropServices.DispId(20)]
    void DAE([System.Runtime.InteropServices.In()] int TrackStartBlock, [System.Runtime.InteropServices.In()] int TrackLengthInBlocks, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.In()] int Speed);
    
    [System.Runtime.InteropServices.DispId(21)]
    void CDInfo([System.Runtime.InteropServices.In()] ELLEMEX_CDINFO_FLAGS Flags);
    
    /// <summary>
    /// Arguments are marshaled in the order declared here, which must match the COM signature.
    /// Reordering them still compiles, but it sends values to the wrong native parameters.
    /// </summary>
    [System.Runtime.InteropServices.DispId(22)]
    void BurnVideoCD([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexVideoItems VideoItems, [System.Runtime.InteropServices.In()] bool SuperVideoCD, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TempPath, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [System.Runtime.InteropServices.In()] ELLEMEX_BURN_FLAGS Flags, [System.Runtime.InteropServices.In()] int Speed);
    
    [System.Runtime.InteropServices.DispId(23)]
    void BurnImage([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ImageFilename, [System.Runtime.InteropServices.In()] ELLEMEX_BURN_FLAGS Flags, [System.Runtime.InteropServices.In()] int Speed);
    
    [System.Runtime.InteropServices.DispId(24)]
    void ImportIsoTrack([System.Runtime.InteropServices.In()] int TrackNumber, [System.Runtime.InteropServices.In()] ELLEMEX_IMPORT_ISO_TRACK_FLAGS dwFlags);
    
    /// <summary>
    /// The speed and media type come last, in the same order used by BurnIsoAudioCD and
    /// BurnFileSystemContent.
    /// </summary>
    [System.Runtime.InteropServices.DispId(25)]
    void BurnFreestyleCD([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Artist, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Title, [System.Runtime.InteropServices.In()] bool CDExtra, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexFreestyleTracks FreestyleTracks, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexCDStamp CDStamp, [System.Runtime.InteropServices.In()] ELLEMEX_BURN_FLAGS Flags, [System.Runtime.InteropServices.In()] int Speed, [System.Runtime.InteropServices.In()] ELLEMEX_MEDIA_TYPE Type);
    
    [System.Runtime.InteropServices.DispId(26)]
    void BurnIsoAudioCD([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Artist, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Title, [System.Runtime.InteropServices.In()] bool CDExtra, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexAudioTracks AudioTracks, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexCDStamp CDStamp, [System.Runtime.InteropServices.In()] ELLEMEX_BURN_FLAGS Flags, [System.Runtime.InteropServices.In()] int Speed, [System.Runtime.InteropServices.In()] ELLEMEX_MEDIA_TYPE Type);
    
    [System.Runtime.InteropServices.DispId(27)]
    void BurnFileSystemContent([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [System.Runtime.InteropServices.In()] ELLEMEX_BURN_FLAGS Flags, [System.Runtime.InteropServices.In()] int Speed, [System.Runtime.InteropServices.In()] ELLEMEX_MEDIA_TYPE Type);
    
    [System.Runtime.InteropServices.DispId(28)]
    void WaitForMedia([System.Runtime.InteropServices.In()] ELLEMEX_MEDIA_TYPE MediaType, [System.Runtime.InteropServices.In()] ELLEMEX_BURN_FLAGS BurnFlags, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexCDStamp pCDStamp);
    
    /// <summary>
    /// varOption is marshaled as a VARIANT whose type follows the boxed managed value: an int
    /// becomes VT_I4 and a string becomes VT_BSTR. The managed type the caller picks therefore
    /// decides what the COM side receives.
    /// </summary>
    [System.Runtime.InteropServices.DispId(29)]
    void SetDeviceOption([System.Runtime.InteropServices.In()] ELLEMEX_DEVICE_OPTION deviceOption, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object varOption);
    
    /// <summary>
    /// The returned VARIANT is unpacked into a boxed managed value. Callers must cast or unbox
    /// according to whatever variant type the COM side chose for that option.
    /// </summary>
    [System.Runtime.InteropServices.DispId(30)]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
    object GetDeviceOption([System.Runtime.InteropServices.In()] ELLEMEX_DEVICE_OPTION deviceOption);
    
    /// <summary>
    /// Failures can come back as a ELLEMEX_DRIVE_ERROR value, not only as a COM exception. Callers
    /// need to check the returned value.
    /// </summary>
    [System.Runtime.InteropServices.DispId(31)]
    ELLEMEX_DRIVE_ERROR UpdateDeviceInfo([System.Runtime.InteropServices.In()] ELLEMEX_MEDIA_TYPE MediaType);
    
    /// <summary>
    /// Takes the same quick flag as EraseCDRW plus an erase mode, and its int result is handed back
    /// exactly as the COM call returned it.
    /// </summary>
    [System.Runtime.InteropServices.DispId(32)]
    int EraseDisc([System.Runtime.InteropServices.In()] bool Quick, [System.Runtime.InteropServices.In()] ELLEMEX_ERASE_MODE eraseMode);
    
    /// <summary>
    /// Each call names a single status type together with an on or off flag, so switching several
    /// types requires one call per type.
    /// </summary>
    [System.Runtime.InteropServices.DispId(33)]
    void EnableStatusCallback([System.Runtime.InteropServices.In()] ELLEMEX_DRIVESTATUS_TYPE driveStatus, [System.Runtime.InteropServices.In()] bool bEnable);
    
    [System.Runtime.InteropServices.DispId(34)]
    int SupportedAccessModes {
      [System.Runtime.InteropServices.DispId(34)]
      get;
    }
    
    /// <summary>
    /// ComAliasName only records the type library's name for the parameter type in metadata. The
    /// AccessMode value itself still crosses as the enum's integer.
    /// </summary>
    [System.Runtime.InteropServices.DispId(35)]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
    EllemexFileSystemBlock CreateBlockReader([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);
    
    /// <summary>
    /// The writer returns through an interface pointer wrapped in a runtime callable wrapper. The
    /// COM object behind it stays alive until that wrapper is collected or released with
    /// Marshal.ReleaseComObject.
    /// </summary>
    [System.Runtime.InteropServices.DispId(36)]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
    IEllemexFileSystemBlockWriter CreateBlockWriter([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);
  }
}
