/*
 * Declares managed views of native COM objects for a directory tree and a drive. Each interface
 * carries ComImport and every member is an InternalCall, so the runtime forwards each call through
 * the interface's vtable to the native object and runs no managed body. A directory container adds
 * subdirectories and files, removes and looks up entries by name or index, and hands back editable
 * entry containers. A directory entry reports a name, source path, size and ordering numbers. The
 * drive interface exposes device properties and media operations such as eject, erase, audio
 * extraction and several burn calls that take content objects, flags and a speed. No member uses
 * PreserveSig, so a failing HRESULT from the native side reaches the caller as an exception.
 */
namespace TorsaVel {
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// IEllemexDirectoryContainer extends IEllemexDirectory with editing calls, and the runtime
    /// dispatches every member through the COM vtable in declaration order. Adding, removing or
    /// reordering a member here shifts every later slot and makes calls land on the wrong native
    /// method.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("92C9EFDC-CDA1-4C52-9AEA-D1A89F7724AF")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [DefaultMemberAttribute("Item")]
    public interface IEllemexDirectoryContainer : IEllemexDirectory {
        
        /// <summary>
        /// DispId 0 together with DefaultMember("Item") makes this the default member, so
        /// late-bound clients can index the container directly. It returns the read-only entry
        /// view, whereas Entry2 returns the editable container for an index.
        /// </summary>
        [DispIdAttribute(0)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        IEllemexDirectoryEntry @Item([InAttribute()] int Index);
        
        /// <summary>
        /// DispId -4 is the standard new-enum slot. The custom marshaler wraps the native
        /// IEnumVARIANT as an IEnumerator so foreach works from managed code, and FRestricted keeps
        /// the member hidden from scripting clients.
        /// </summary>
        [TypeLibFuncAttribute(TypeLibFuncFlags.FRestricted)]
        [DispIdAttribute(-4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAsAttribute(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMar" +
            "shaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5" +
            "f7f11d50a3a")]
        System.Collections.IEnumerator @GetEnumerator();
        
        /// <summary>
        /// Returns the new subdirectory as a container, so its own AddDirectory and AddFile calls
        /// nest further levels; lDirectoryPriority is sent through as given.
        /// </summary>
        [DispIdAttribute(2)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        EllemexDirectoryContainer AddDirectory([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string bstrName, [InAttribute()] int lDirectoryPriority);
        
        /// <summary>
        /// The length travels as two 32-bit ints, high half first: for example 5,368,709,120 splits
        /// into iHiWordLength 1 and iLoWordLength 1,073,741,824. A low half of 2,147,483,648 or
        /// more must be passed as its negative int bit pattern, such as unchecked((int)0x80000000).
        /// </summary>
        [DispIdAttribute(3)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        EllemexDirectoryEntryContainer AddFile([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string bstrName, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexFileProducer pProducer, [InAttribute()] int iHiWordLength, [InAttribute()] int iLoWordLength, [InAttribute()] int iPriority, [InAttribute()] int iDirectoryPriority);
        
        /// <summary>
        /// Unlike AddFile, this variant takes a source path string instead of a producer object and
        /// carries no length argument; both name and path are marshaled as BSTRs.
        /// </summary>
        [DispIdAttribute(4)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        EllemexDirectoryEntryContainer AddFile2([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string bstrName, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string bstrSourcePath, [InAttribute()] int iPriority, [InAttribute()] int iDirectoryPriority);
        
        /// <summary>
        /// With no MarshalAs, COM interop marshals this bool return as a VARIANT_BOOL; the entry to
        /// remove is identified only by its name.
        /// </summary>
        [DispIdAttribute(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        bool RemoveEntry([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string bstrName);
        
        /// <summary>
        /// Looks an entry up by name and returns the editable container view, which adds set_Size
        /// and set_Flags to the read-only entry members.
        /// </summary>
        [DispIdAttribute(6)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        EllemexDirectoryEntryContainer Entry([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string bstrName);
        
        /// <summary>
        /// Index counterpart of Entry; unlike Item, which also takes an index, it returns the
        /// editable container rather than the read-only entry view.
        /// </summary>
        [DispIdAttribute(7)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        EllemexDirectoryEntryContainer Entry2([InAttribute()] int iIndex);
        
        /// <summary>
        /// Name lookup that returns a container, so the caller can keep adding into an existing
        /// subdirectory without walking entries through Item.
        /// </summary>
        [DispIdAttribute(8)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        EllemexDirectoryContainer SubDirectory([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string bstrName);
    }
    
    /// <summary>
    /// FHidden hides this interface from type-library browsers; every member is a getter or a call
    /// that fills ref arguments, so an entry seen through this view cannot be changed.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("78C2CA69-8076-4F10-84D0-2603EA3C2798")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IEllemexDirectoryEntry {
        
        [DispIdAttribute(1)]
        string Name {
            [DispIdAttribute(1)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Returns the plain directory interface rather than the container, so editing calls are
        /// not reachable through this property.
        /// </summary>
        [DispIdAttribute(2)]
        IEllemexDirectory SubDirectory {
            [DispIdAttribute(2)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAsAttribute(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Exposed as an indexer only because the native getter takes an argument; the content
        /// object is sent to the call, and the returned ELLEMEX_ENTRY_ERROR reports
        /// the outcome instead of an exception.
        /// </summary>
        [IndexerName("Content")]
        [DispIdAttribute(3)]
        ELLEMEX_ENTRY_ERROR this[[InAttribute()] [OutAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexFileContent pContent] {
            [DispIdAttribute(3)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(4)]
        string SourceFilePath {
            [DispIdAttribute(4)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Both ints are ref, so C# requires them to be assigned before the call, and the native
        /// side overwrites them. Rebuild the full value as ((long)hi &lt;&lt; 32) | (uint)lo: hi 1
        /// and lo 1,073,741,824 give 5,368,709,120, and the uint cast stops a negative low half
        /// from sign-extending.
        /// </summary>
        [DispIdAttribute(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Size([InAttribute()] [OutAttribute()] ref int plHiWordSize, [InAttribute()] [OutAttribute()] ref int plLoWordSize);
        
        [DispIdAttribute(6)]
        int FilePriority {
            [DispIdAttribute(6)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(7)]
        int DirOrder {
            [DispIdAttribute(7)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(8)]
        int id {
            [DispIdAttribute(8)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(9)]
        int DataStartSec {
            [DispIdAttribute(9)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
    }
    
    /// <summary>
    /// Editable view of an entry, returned by AddFile, AddFile2, Entry and Entry2.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("35AE74CE-6BEA-4435-8A0E-458A78618A55")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IEllemexDirectoryEntryContainer : IEllemexDirectoryEntry {
        
        /// <summary>
        /// Redeclared here with the same DispId 5 as in IEllemexDirectoryEntry, since a ComImport
        /// interface's vtable holds only the members it declares itself.
        /// </summary>
        [DispIdAttribute(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Size([InAttribute()] [OutAttribute()] ref int plHiWordSize, [InAttribute()] [OutAttribute()] ref int plLoWordSize);
        
        /// <summary>
        /// C# cannot declare a property whose getter fills two ref arguments, so the setter is
        /// written as a plain method marked SpecialName and called directly as set_Size(...), with
        /// lHiWordSize first and p1 second.
        /// </summary>
        [DispIdAttribute(10)]
        [SpecialNameAttribute()]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void set_Size([InAttribute()] int lHiWordSize, [InAttribute()] int p1);
        
        /// <summary>
        /// Like set_Size, a setter written as a SpecialName method and called directly; bEnable
        /// marshals as a VARIANT_BOOL by default.
        /// </summary>
        [DispIdAttribute(17)]
        [SpecialNameAttribute()]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void set_Flags([InAttribute()] bool bEnable, [InAttribute()] int p1);
    }
    
    /// <summary>
    /// FHidden keeps this interface out of type-library browsers; every property is get-only, and
    /// changes to the drive or media go through the method calls further down.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("3F0F9F15-92CE-11D4-8215-08CB77000000")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IEllemexDrive {
        
        [DispIdAttribute(1)]
        string DeviceName {
            [DispIdAttribute(1)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        [DispIdAttribute(2)]
        string HostAdapterName {
            [DispIdAttribute(2)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        [DispIdAttribute(3)]
        int HostAdapterNo {
            [DispIdAttribute(3)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(4)]
        int DeviceID {
            [DispIdAttribute(4)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(5)]
        ELLEMEX_SCSI_DEVTYPE DevType {
            [DispIdAttribute(5)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(6)]
        string DriveLetter {
            [DispIdAttribute(6)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        [DispIdAttribute(7)]
        ELLEMEX_CAPABILITIES Capabilities {
            [DispIdAttribute(7)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// ReadSpeeds and WriteSpeeds take no arguments; a list chosen by access type and media
        /// type comes from get_AvailableSpeeds instead.
        /// </summary>
        [DispIdAttribute(8)]
        EllemexSpeeds ReadSpeeds {
            [DispIdAttribute(8)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAsAttribute(UnmanagedType.Interface)]
            get;
        }
        
        [DispIdAttribute(9)]
        EllemexSpeeds WriteSpeeds {
            [DispIdAttribute(9)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAsAttribute(UnmanagedType.Interface)]
            get;
        }
        
        [DispIdAttribute(10)]
        bool DeviceReady {
            [DispIdAttribute(10)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// IndexerName makes the compiled property CDRWErasingTime for other .NET languages, while
        /// C# reads it as drive[quick]; its Quick argument matches the one EraseCDRW takes.
        /// </summary>
        [IndexerName("CDRWErasingTime")]
        [DispIdAttribute(11)]
        int this[[InAttribute()] bool Quick] {
            [DispIdAttribute(11)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(12)]
        string BufUnderrunProtName {
            [DispIdAttribute(12)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        [DispIdAttribute(13)]
        int MandatoryBUPSpeed {
            [DispIdAttribute(13)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(14)]
        int MediaSupport {
            [DispIdAttribute(14)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispIdAttribute(15)]
        int DriveBufferSize {
            [DispIdAttribute(15)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// A COM property with two arguments cannot be a named C# property, so its getter is
        /// declared as a SpecialName method and called directly with an access type and a media
        /// type.
        /// </summary>
        [DispIdAttribute(16)]
        [SpecialNameAttribute()]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        EllemexSpeeds get_AvailableSpeeds([InAttribute()] ELLEMEX_ACCESSTYPE accessType, [InAttribute()] ELLEMEX_MEDIA_TYPE nmt);

        /// <summary>
        /// EjectCD and LoadCD take no arguments and return nothing; a failure from the drive
        /// arrives as an exception.
        /// </summary>
        [DispIdAttribute(17)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void EjectCD();
        
        [DispIdAttribute(18)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void LoadCD();
        
        /// <summary>
        /// Returns an int and takes the same Quick flag as the CDRWErasingTime indexer; Quick is
        /// marshaled as a VARIANT_BOOL.
        /// </summary>
        [DispIdAttribute(19)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        int EraseCDRW([InAttribute()] bool Quick);
        
        /// <summary>
        /// The track is given as a start block plus a block count: TrackStartBlock 150 with
        /// TrackLengthInBlocks 300 spans blocks 150 through 449. Filename goes across as a BSTR and
        /// Speed as given.
        /// </summary>
        [DispIdAttribute(20)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void DAE([InAttribute()] int TrackStartBlock, [InAttribute()] int TrackLengthInBlocks, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Filename, [InAttribute()] int Speed);
        
        [DispIdAttribute(21)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void CDInfo([InAttribute()] ELLEMEX_CDINFO_FLAGS Flags);
        
        /// <summary>
        /// Interface parameters cross as COM interface pointers, SuperVideoCD as a VARIANT_BOOL and
        /// TempPath as a BSTR; flags and speed match the other burn calls.
        /// </summary>
        [DispIdAttribute(22)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void BurnVideoCD([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexVideoItems VideoItems, [InAttribute()] bool SuperVideoCD, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string TempPath, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [InAttribute()] ELLEMEX_BURN_FLAGS Flags, [InAttribute()] int Speed);
        
        /// <summary>
        /// Takes only an image file name, flags and speed; unlike BurnFileSystemContent there is no
        /// content object or media type argument.
        /// </summary>
        [DispIdAttribute(23)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void BurnImage([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string ImageFilename, [InAttribute()] ELLEMEX_BURN_FLAGS Flags, [InAttribute()] int Speed);
        
        [DispIdAttribute(24)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void ImportIsoTrack([InAttribute()] int TrackNumber, [InAttribute()] ELLEMEX_IMPORT_ISO_TRACK_FLAGS dwFlags);
        
        /// <summary>
        /// Shares the file-system content parameter with BurnFileSystemContent and the ISO track,
        /// CD stamp, flags, speed and media type parameters with BurnIsoAudioCD, but takes
        /// freestyle tracks where that call takes audio tracks.
        /// </summary>
        [DispIdAttribute(25)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void BurnFreestyleCD([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Artist, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Title, [InAttribute()] bool CDExtra, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexFreestyleTracks FreestyleTracks, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [InAttribute()] ELLEMEX_BURN_FLAGS Flags, [InAttribute()] int Speed, [InAttribute()] ELLEMEX_MEDIA_TYPE Type);
        
        [DispIdAttribute(26)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void BurnIsoAudioCD([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Artist, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Title, [InAttribute()] bool CDExtra, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IEllemexISOTrack ISOTrack, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexAudioTracks AudioTracks, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexCDStamp CDStamp, [InAttribute()] ELLEMEX_BURN_FLAGS Flags, [InAttribute()] int Speed, [InAttribute()] ELLEMEX_MEDIA_TYPE Type);

        /// <summary>
        /// The shortest content burn: a file-system description container plus the flags, speed and
        /// media type that the other burn calls also take.
        /// </summary>
        [DispIdAttribute(27)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void BurnFileSystemContent([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexFileSystemDescContainer pContent, [InAttribute()] ELLEMEX_BURN_FLAGS Flags, [InAttribute()] int Speed, [InAttribute()] ELLEMEX_MEDIA_TYPE Type);
        
        /// <summary>
        /// Takes the same ELLEMEX_MEDIA_TYPE, ELLEMEX_BURN_FLAGS and EllemexCDStamp types as the
        /// burn calls and returns nothing; a failure arrives as an exception.
        /// </summary>
        [DispIdAttribute(28)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void WaitForMedia([InAttribute()] ELLEMEX_MEDIA_TYPE MediaType, [InAttribute()] ELLEMEX_BURN_FLAGS BurnFlags, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] EllemexCDStamp pCDStamp);
    }
}
