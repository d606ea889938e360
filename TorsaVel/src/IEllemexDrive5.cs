/*
 * Declares the managed view of a native COM drive object. Through it, .NET code can read a drive's
 * identity, capabilities and speeds, and can start eject, erase, read and burn operations. The
 * interface is dual, so each member can be reached through its vtable slot or late-bound through
 * IDispatch by its DispId. The first twenty members are redeclared with new over the
 * IEllemexDrive4 base, and the rest follow them. The runtime marshals strings as BSTR, object
 * arguments as VARIANT and interface arguments as COM interface pointers.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TorsaVel
{
	/// <summary>
	/// ComImport with this Guid makes the runtime treat the interface as an existing COM interface
	/// with that IID. Casting a COM object to it performs a QueryInterface for this IID, and that
	/// query must succeed on the native object.
	/// </summary>
	[ComImport]
	[Guid("1D230ECA-ED5E-4A67-8F8B-F8DA11F079F2")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	public interface IEllemexDrive5 : IEllemexDrive4
	{
		/// <summary>
		/// Members marked new hide the same-named base members. For a ComImport interface the
		/// runtime lays out vtable slots from the members declared here, in declaration order.
		/// Moving, removing or inserting a member shifts every later slot, and early-bound calls
		/// would then reach the wrong native method.
		/// </summary>
		[DispId(1)]
		new string DeviceName
		{
			// InternalCall leaves the body to the runtime, which forwards the call to the native
			// object. BStr turns the returned native BSTR into a managed string.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(2)]
		new string HostAdapterName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(3)]
		new int HostAdapterNo
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(3)]
			get;
		}

		[DispId(4)]
		new int DeviceID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(4)]
			get;
		}

		[DispId(5)]
		new ELLEMEX_SCSI_DEVTYPE DevType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(5)]
			get;
		}

		[DispId(6)]
		new string DriveLetter
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(6)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(7)]
		new ELLEMEX_CAPABILITIES Capabilities
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(7)]
			get;
		}

		/// <summary>
		/// The native interface pointer returned here is wrapped by the runtime in a managed
		/// EllemexSpeeds object. WriteSpeeds below is marshaled the same way.
		/// </summary>
		[DispId(8)]
		new EllemexSpeeds ReadSpeeds
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(8)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(9)]
		new EllemexSpeeds WriteSpeeds
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(9)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(10)]
		new bool DeviceReady
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(10)]
			get;
		}

		/// <summary>
		/// IndexerName exposes this indexer to COM as the property CDRWErasingTime with the
		/// parameter Quick. In C# it is read as drive[quick], and its getter is named
		/// get_CDRWErasingTime.
		/// </summary>
		[IndexerName("CDRWErasingTime")]
		[DispId(11)]
		new int this[[In] bool Quick]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(11)]
			get;
		}

		[DispId(12)]
		new string BufUnderrunProtName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(12)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(13)]
		new int MandatoryBUPSpeed
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(13)]
			get;
		}

		[DispId(14)]
		new int MediaSupport
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(14)]
			get;
		}

		[DispId(15)]
		new int DriveBufferSize
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(15)]
			get;
		}

		/// <summary>
		/// The CDRWErasingTime indexer already uses the type's one indexer name, so this
		/// parameterized property getter is declared as a plain method. SpecialName marks it as a
		/// property accessor.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(16)]
		[return: MarshalAs(UnmanagedType.Interface)]
		new EllemexSpeeds get_AvailableSpeeds([In] ELLEMEX_ACCESSTYPE accessType, [In] ELLEMEX_MEDIA_TYPE nmt);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(17)]
		new void EjectCD();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(18)]
		new void LoadCD();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(19)]
		new int EraseCDRW([In] bool Quick);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(20)]
		new void DAE([In] int TrackStartBlock, [In] int TrackLengthInBlocks, [In][MarshalAs(UnmanagedType.BStr)] string Filename, [In] int Speed);

		/// <summary>
		/// From here on, members are declared without new. Their DispIds continue the sequence, and
		/// every DispId in the interface is unique, so late-bound callers can select a member by
		/// number.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(21)]
		void CDInfo([In] ELLEMEX_CDINFO_FLAGS Flags);

		/// <summary>
		/// BurnVideoCD2 further down takes these same arguments plus a resolution. This form keeps
		/// its own slot and DispId.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(22)]
		void BurnVideoCD([In][MarshalAs(UnmanagedType.Interface)] EllemexVideoItems VideoItems, [In] bool SuperVideoCD, [In][MarshalAs(UnmanagedType.BStr)] string TempPath, [In][MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(23)]
		void BurnImage([In][MarshalAs(UnmanagedType.BStr)] string ImageFilename, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(24)]
		void ImportIsoTrack([In] int TrackNumber, [In] ELLEMEX_IMPORT_ISO_TRACK_FLAGS dwFlags);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		void BurnFreestyleCD([In][MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In][MarshalAs(UnmanagedType.BStr)] string Artist, [In][MarshalAs(UnmanagedType.BStr)] string Title, [In] bool CDExtra, [In][MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In][MarshalAs(UnmanagedType.Interface)] EllemexFreestyleTracks FreestyleTracks, [In][MarshalAs(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(26)]
		void BurnIsoAudioCD([In][MarshalAs(UnmanagedType.BStr)] string Artist, [In][MarshalAs(UnmanagedType.BStr)] string Title, [In] bool CDExtra, [In][MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In][MarshalAs(UnmanagedType.Interface)] EllemexAudioTracks AudioTracks, [In][MarshalAs(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(27)]
		void BurnFileSystemContent([In][MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(28)]
		void WaitForMedia([In] ELLEMEX_MEDIA_TYPE MediaType, [In] ELLEMEX_BURN_FLAGS BurnFlags, [In][MarshalAs(UnmanagedType.Interface)] EllemexCDStamp pCDStamp);

		/// <summary>
		/// UnmanagedType.Struct marshals varOption as a VARIANT, so the runtime type of the value
		/// is not fixed by the signature. GetDeviceOption returns its result the same way.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(29)]
		void SetDeviceOption([In] ELLEMEX_DEVICE_OPTION deviceOption, [In][MarshalAs(UnmanagedType.Struct)] object varOption);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(30)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object GetDeviceOption([In] ELLEMEX_DEVICE_OPTION deviceOption);

		/// <summary>
		/// The HRESULT is not preserved. A failing HRESULT is raised as a COMException, and the
		/// returned enum is the native out-retval value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(31)]
		ELLEMEX_DRIVE_ERROR UpdateDeviceInfo([In] ELLEMEX_MEDIA_TYPE MediaType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(32)]
		int EraseDisc([In] bool Quick, [In] ELLEMEX_ERASE_MODE eraseMode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(33)]
		void EnableStatusCallback([In] ELLEMEX_DRIVESTATUS_TYPE driveStatus, [In] bool bEnable);

		/// <summary>
		/// This value is a plain int, while CreateBlockReader and CreateBlockWriter take the
		/// AccessMode enum.
		/// </summary>
		[DispId(34)]
		int SupportedAccessModes
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(34)]
			get;
		}

		/// <summary>
		/// ComAliasName records the type library alias for the parameter's type. Marshaling still
		/// follows the declared enum.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(35)]
		[return: MarshalAs(UnmanagedType.Interface)]
		EllemexFileSystemBlock CreateBlockReader([In][ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(36)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IEllemexFileSystemBlockWriter CreateBlockWriter([In][ComAliasName("TorsaVel.AccessMode")] AccessMode AccessMode);

		[DispId(37)]
		ELLEMEX_MEDIA_TYPE MediaReadSupport
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(37)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(38)]
		void BurnVideoCD2([In][MarshalAs(UnmanagedType.Interface)] EllemexVideoItems VideoItems, [In] bool SuperVideoCD, [In][MarshalAs(UnmanagedType.BStr)] string TempPath, [In][MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In][ComAliasName("TorsaVel.ELLEMEX_VIDEO_RESOLUTION")] ELLEMEX_VIDEO_RESOLUTION resolution);

		/// <summary>
		/// Takes the same first three arguments as WaitForMedia, plus a set of wait flags.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(39)]
		void WaitForDisc([In] ELLEMEX_MEDIA_TYPE MediaType, [In] ELLEMEX_BURN_FLAGS BurnFlags, [In][MarshalAs(UnmanagedType.Interface)] EllemexCDStamp pCDStamp, [In][ComAliasName("TorsaVel.ELLEMEX_WAIT_FOR_DISC_FLAGS")] ELLEMEX_WAIT_FOR_DISC_FLAGS Flags);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(40)]
		[return: MarshalAs(UnmanagedType.Interface)]
		EllemexVMSInfo GetVMSInfo();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(41)]
		void EstimateTrackSize([In][MarshalAs(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [In][ComAliasName("TorsaVel.ELLEMEX_ESTIMATE_FLAGS")] ELLEMEX_ESTIMATE_FLAGS Flags, [In][MarshalAs(UnmanagedType.Interface)] EllemexFileSystemTrackOptions pOptions);

		/// <summary>
		/// Takes the same arguments as BurnImage, plus an explicit media type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(42)]
		void BurnImage2([In][MarshalAs(UnmanagedType.BStr)] string ImageFilename, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE MediaType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(43)]
		void InitImageRecorder([In][MarshalAs(UnmanagedType.BStr)] string imageFilePath, [In] ELLEMEX_MEDIA_TYPE MediaType);

		/// <summary>
		/// BurnAtOnce and BAOCreateHandle take an identical argument list of content container,
		/// temporary directory, burn flags and speed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(44)]
		void BurnAtOnce([In][MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In][MarshalAs(UnmanagedType.BStr)] string bstrTempDirectory, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(45)]
		void BAOCreateHandle([In][MarshalAs(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [In][MarshalAs(UnmanagedType.BStr)] string bstrTempDirectory, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed);

		/// <summary>
		/// Besides the returned ELLEMEX_BURN_ERROR, an offset is reported through plOffset. That
		/// value is marshaled as a pointer to a 32-bit integer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(46)]
		ELLEMEX_BURN_ERROR BAOOpenFile([In][MarshalAs(UnmanagedType.BStr)] string bstrName, out int plOffset);

		/// <summary>
		/// varBuffer travels as a VARIANT, so the byte count is passed separately in
		/// lNumberOfBytesToWrite.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(47)]
		void BAOWriteToFile([In][MarshalAs(UnmanagedType.Struct)] object varBuffer, [In] int lNumberOfBytesToWrite);

		/// <summary>
		/// Like BAOOpenFile, this returns an ELLEMEX_BURN_ERROR value, while a failing HRESULT
		/// surfaces as an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(48)]
		ELLEMEX_BURN_ERROR BAOCloseFile();

		/// <summary>
		/// Flags uses the ELLEMEX_BAO_FLAGS alias to match the native signature.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(49)]
		void BAOCloseHandle([In][ComAliasName("TorsaVel.ELLEMEX_BAO_FLAGS")] ELLEMEX_BAO_FLAGS Flags);

		/// <summary>
		/// pDriveSource is declared as the base IEllemexDrive type, so any drive interface deriving
		/// from it can be passed. Read and write speeds are separate arguments, lReadSpeed and
		/// Speed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(50)]
		void BurnDiscCopy([In][MarshalAs(UnmanagedType.Interface)] IEllemexDrive pDriveSource, [In] bool bOnTheFly, [In][MarshalAs(UnmanagedType.BStr)] string bstrImageFilePath, [In] bool bDeleteImage, [In] int lReadSpeed, [In] int lNumberOfRetries, [In] bool bIgnoreDataReadErrors, [In] bool bIgnoreAudioReadErrors, [In] bool bReadIsrcAndMediaCatalogNo, [In] bool bRawReadMode, [In] ELLEMEX_BURN_FLAGS Flags, [In] int Speed, [In] ELLEMEX_MEDIA_TYPE Type);
	}
}
