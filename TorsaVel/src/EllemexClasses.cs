/*
 * Declares managed wrappers for COM coclasses, plus the enums they share with native code. Every
 * class is marked ComImport and every method and property accessor is extern InternalCall, so the
 * runtime forwards each call to the underlying COM object instead of running managed code.
 * ClassInterfaceType.None means no class interface is generated, so callers work through the
 * listed interfaces. The collections share one shape: an Item default member at DispId 0, Add and
 * Remove where present, and a restricted DispId -4 enumerator that a custom marshaler turns from
 * IEnumVARIANT into IEnumerator. The numeric enum values must match the native side.
 */
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TorsaVel
{
    /// <summary>
    /// Drive collection. DispId 0 makes Item the IDispatch default value, and DefaultMember mirrors
    /// that for late-bound callers, so obj(i) resolves to Item(i). Item returns IEllemexDrive
    /// interface pointers. This wrapper exposes no Add or Remove.
    /// </summary>
    [ComImport()]
    [Guid("79CC890B-1C0E-4EEF-B384-BFC67C162DB1")]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    public class EllemexDrivesClass : IEllemexDrives, EllemexDrives, IEnumerable
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IEllemexDrive Item([In] int Index);
        /// <summary>
        /// DispId -4 is the standard new-enum ID. The native object returns IEnumVARIANT, and
        /// EnumeratorToEnumVariantMarshaler wraps it as the IEnumerator that IEnumerable and
        /// foreach consume. FRestricted hides the member from type-library browsers and scripting
        /// clients.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public extern virtual IEnumerator GetEnumerator();
    }
    /// <summary>
    /// Only the assigned numbers cross to native code, so declaration order has no effect. The
    /// members cover 0 to 17 with each value used exactly once; for example,
    /// etMRWReadDefectiveManagementInfo is 0 and etSessionControl is 12. Renumbering any member
    /// changes what the native side receives.
    /// </summary>
    public enum EllemexFSBlockAccessExtensionsType
    {
        // Members
        etHDPartitionInfo = 5,
        etHDPartitionLocker = 8,
        etHDUsedBlockAccessExtention = 6,
        etSectorPatchControlExtension = 7,
        etSectorMappingControlExtension = 2,
        etBlankAreaControlExtension = 3,
        etIllegalBlockAccessExtension = 4,
        etUDFImageEditExtension = 11,
        etDVDPRWFormatExtension = 1,
        etFragmentReservation = 10,
        etMediumCDStamp = 9,
        etMRWReadDefectiveManagementInfo = 0,
        etSessionControl = 12,
        etEllemexFSBAExtensionReserved1 = 13,
        etEllemexFSBAExtensionReserved2 = 14,
        etMediumInfo = 15,
        /// <summary>
        /// Reserved4 (17) is declared before Reserved3 (16). Reordering these lines is harmless,
        /// but changing their numbers is not.
        /// </summary>
        etEllemexFSBAExtensionReserved4 = 17,
        etEllemexFSBAExtensionReserved3 = 16
    }

    /// <summary>
    /// errOK is 0, so default(EllemexFSError) and an unset field both read as success. The other
    /// values map one-to-one onto native codes and must not change.
    /// </summary>
    public enum EllemexFSError
    {
        // Members
        errOK = 0,
        /// <summary>
        /// Codes 1 to 11 run without gaps, so a range check of 0 to 11 covers every named value.
        /// Any other int cast to this enum is still legal C# but has no name.
        /// </summary>
        errEndOfDir = 1,
        errEndOfFile = 2,
        errReadError = 3,
        errInvalidFS = 4,
        errNoDirectory = 5,
        errNoFile = 6,
        errNotSupported = 7,
        errIllegalArgument = 8,
        errWriteError = 9,
        errInternalError = 10,
        errFileLocked = 11
    }

    /// <summary>
    /// PartitionNumber returns void, so its only output channel is the by-ref piNumber. The int is
    /// blittable and is passed as a pointer to the caller's own variable.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("B45CDD2D-211B-476C-BA27-D3502095FDC7")]
    public class EllemexFSPartitionInfoClass : IEllemexFSPartitionInfo, EllemexFSPartitionInfo
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public extern virtual void PartitionNumber([In] ref int piNumber);
    }

    /// <summary>
    /// vtData is 0, so an uninitialised EllemexFSTrackType means a data track, not audio.
    /// </summary>
    public enum EllemexFSTrackType
    {
        // Members
        vtAudio = 1,
        /// <summary>
        /// vtData holds 0 even though it is declared after vtAudio; declaration order does not
        /// affect the values.
        /// </summary>
        vtData = 0
    }

    /// <summary>
    /// Read marshals pVar as a VARIANT (UnmanagedType.Struct on object) in both directions. The
    /// boxed value the caller supplies goes in, and whatever the native side stores comes back
    /// converted to a managed object in the same variable. lLength travels by value, and the int
    /// result is returned unchanged.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("0AB48AB4-F409-4B73-985D-D8F1050038BA")]
    public class EllemexFileContentClass : IEllemexFileContent, EllemexFileContent
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public extern virtual int Read([In, Out, MarshalAs(UnmanagedType.Struct)] ref object pVar, [In] int lLength);
    }

    /// <summary>
    /// FCanCreate marks this coclass as creatable from the type library. Its Name and Root are
    /// explicit implementations of IEllemexFileSystemContent, so they are reachable only through that
    /// interface.
    /// </summary>
    [ComImport()]
    [Guid("283AEB67-7D7B-4771-9B70-634CE1CBDA82")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class EllemexFileSystemDescContainerClass : IEllemexFileSystemDescContainer, EllemexFileSystemDescContainer, IEllemexFileSystemContent
    {

        // Properties

        extern string IEllemexFileSystemContent.Name
        {
            // The marshaller converts the returned BSTR into a managed string and frees the native
            // string after the copy.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// Root arrives as a COM interface pointer wrapped in a runtime callable wrapper, which
        /// keeps the native object alive while the managed reference is reachable.
        /// </summary>
        extern IEllemexDirectory IEllemexFileSystemContent.Root
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }

    /// <summary>
    /// File collection. Item returns and Add accepts the same EllemexFile type, so an object read
    /// from Item has the right type to pass to Add. Remove takes an int Index, just as Item does.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    [Guid("6FDC150B-3294-4BB5-97B1-49A5AE6DFDCE")]
    public class EllemexFilesClass : IEllemexFiles, EllemexFiles, IEnumerable
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual EllemexFile Item([In] int Index);
        /// <summary>
        /// pNewVal is marshalled as a COM interface pointer, so the argument must be an object that
        /// exposes the EllemexFile interface, not an arbitrary value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public extern virtual void Add([In, MarshalAs(UnmanagedType.Interface)] EllemexFile pNewVal);
        /// <summary>
        /// Remove uses DispId 3 here and in every other collection shown with Add, so late-bound
        /// callers find it at the same ID on each.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public extern virtual void Remove([In] int Index);
        /// <summary>
        /// This is the same restricted new-enum member as on the drive collection, and foreach over
        /// this class goes through it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        public extern virtual IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Folder collection, with the same Item, Add, Remove and enumerator layout as EllemexFilesClass.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    [Guid("1EAA724B-3FFC-40A3-A94B-F4E6EF7347F7")]
    public class EllemexFoldersClass : IEllemexFolders, EllemexFolders, IEnumerable
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual EllemexFolder Item([In] int Index);
        /// <summary>
        /// [In] marks pNewVal as input only, so nothing is copied back into the caller's reference
        /// after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public extern virtual void Add([In, MarshalAs(UnmanagedType.Interface)] EllemexFolder pNewVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public extern virtual void Remove([In] int Index);
        /// <summary>
        /// Enumeration works as for files; the attributes are listed in a different order, which
        /// has no effect.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public extern virtual IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Freestyle track collection. Unlike the file and folder collections, it carries FCanCreate,
    /// so the type library marks it as a coclass that clients may instantiate directly.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [Guid("5AFDCA22-0A5C-4E67-AC41-2ECC6B1AE94C")]
    public class EllemexFreestyleTracksClass : IEllemexFreestyleTracks, EllemexFreestyleTracks, IEnumerable
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual EllemexFreestyleTrack Item([In] int Index);
        /// <summary>
        /// Add takes an EllemexFreestyleTrack as an interface pointer, at DispId 1 like Add in the
        /// other collections.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public extern virtual void Add([In, MarshalAs(UnmanagedType.Interface)] EllemexFreestyleTrack pNewVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public extern virtual void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public extern virtual IEnumerator GetEnumerator();
    }

    /// <summary>
    /// ISO track. It implements both IEllemexISOTrack2 and IEllemexISOTrack, but the properties shown are
    /// explicit IEllemexISOTrack members, so a cast to that interface is needed to use them.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("FEC5F6B2-A15A-11D4-8250-9C9E8B000000")]
    public class EllemexISOTrackClass : IEllemexISOTrack2, EllemexISOTrack, IEllemexISOTrack
    {
        // Properties

        extern string IEllemexISOTrack.Name
        {
            // The getter's BSTR becomes a managed string, and the setter's string is marshalled
            // out as a BSTR for the duration of the call.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        extern EllemexFolder IEllemexISOTrack.RootFolder
        {
            // RootFolder is exchanged as an interface pointer in both directions; the setter
            // passes the caller's folder object to the native track.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// ELLEMEX_BURN_OPTIONS is passed by value with no marshalling attribute, so it uses the
        /// default marshalling for its type.
        /// </summary>
        extern ELLEMEX_BURN_OPTIONS IEllemexISOTrack.BurnOptions
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            // The setter takes ELLEMEX_BURN_OPTIONS as input only, so changes the native side
            // makes to its copy are not seen by the caller.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
    }

    /// <summary>
    /// Holds plain int values rather than COM objects: Item returns int and Add takes int, so no
    /// interface marshalling is involved and values are copied.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("95AEEF97-ABAB-4336-923F-7C69A442073E")]
    [DefaultMember("Item")]
    public class EllemexRelativeIndexBlkPositionsClass : IEllemexRelativeIndexBlkPositions, EllemexRelativeIndexBlkPositions, IEnumerable
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        public extern virtual int Item([In] int Index);
        /// <summary>
        /// NewVal is 32-bit, so positions outside the int range cannot be stored.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public extern virtual void Add([In] int NewVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public extern virtual void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public extern virtual IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Speed list with Item at DispId 0 and a new-enum member, but the class does not list
    /// IEnumerable. foreach still compiles through C#'s pattern lookup of the public GetEnumerator,
    /// yet an EllemexSpeedsClass cannot be passed where an IEnumerable is required.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    [Guid("281A747A-D376-42CC-8236-4B9D5E29B221")]
    public class EllemexSpeedsClass : IEllemexSpeeds, EllemexSpeeds
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        public extern virtual int Item([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public extern virtual IEnumerator GetEnumerator();
    }


    /// <summary>
    /// Read-only track description. Every property has only a getter and is reached through
    /// IEllemexTrack.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("EA003599-6504-4635-9688-7AD9BB58F6D6")]
    public class EllemexTrackClass : IEllemexTrack2, EllemexTrack, IEllemexTrack
    {

        // Properties

        extern int IEllemexTrack.SessionNumber
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern int IEllemexTrack.TrackNumber
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// TrackType returns ELLEMEX_TRACK_TYPE, a different type from EllemexFSTrackType above, so
        /// values of the two need a cast to move between them.
        /// </summary>
        extern ELLEMEX_TRACK_TYPE IEllemexTrack.TrackType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// TrackStartBlk and TrackLengthInBlks are both int. Adding them, for example 150 + 3000 =
        /// 3150, is done in 32-bit arithmetic, which wraps near int.MaxValue in an unchecked
        /// context unless widened to long first.
        /// </summary>
        extern int IEllemexTrack.TrackStartBlk
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern int IEllemexTrack.TrackLengthInBlks
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Artist, Title and ISRC each return a native BSTR that the marshaller copies into a
        /// managed string and then frees.
        /// </summary>
        extern string IEllemexTrack.Artist
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern string IEllemexTrack.Title
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern string IEllemexTrack.ISRC
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
    }

    /// <summary>
    /// Track collection. Item returns IEllemexTrack, the interface, rather than the coclass.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    [Guid("A6F0E539-EF63-4F30-A03D-91C10C02D5A1")]
    public class EllemexTracksClass : IEllemexTracks, EllemexTracks, IEnumerable
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IEllemexTrack Item([In] int Index);
        /// <summary>
        /// The IEnumVARIANT from native code arrives as IEnumerator, whose Current is typed object,
        /// so foreach code casts each element to IEllemexTrack.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public extern virtual IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Session collection. Items are EllemexVMSSession objects, enumerated the same way as the other
    /// collections.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    [Guid("437C2340-EA2E-49C1-A8DF-72A9384D414E")]
    public class EllemexVMSInfoClass : IEllemexVMSInfo, EllemexVMSInfo, IEnumerable
    {

        // Methods

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual EllemexVMSSession Item([In] int Index);
        /// <summary>
        /// Elements come back typed as object through IEnumerator.Current, so foreach code casts
        /// each one to the session type it expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public extern virtual IEnumerator GetEnumerator();
    }
}
