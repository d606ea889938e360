/*
 * Declares the COM interfaces through which managed code reaches the engine's objects: the
 * versioned IEllemex chain, the data input stream and directory interfaces, coclass interfaces
 * that tie an interface to its ...Class type, and member-less interfaces that are only held and
 * handed back. None carries an InterfaceType attribute, so each is treated as dual. Early-bound
 * calls go by vtable slot, in the order members are declared in that interface alone, and
 * late-bound callers reach the same members by DispId. That is why IEllemex2 to IEllemex4
 * redeclare their base's members with new ahead of their own: the redeclarations take the first
 * slots and the added members follow. Casting a COM object to any of these interfaces makes the
 * runtime ask the object for that interface's Guid.
 */
namespace TorsaVel
{
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;

    // Interfaces the library uses but never declared. Members are only those the classes here
    // implement or the code calls. A Guid stated elsewhere in the library is reused; the rest are
    // fresh Guids made for this declaration, not the engine's own.

    // IEllemex .. IEllemex5, as EllemexClass implements them. Each version redeclares what it
    // shares with the one before (as IEllemexDrive2..6 do). DispIds 6, 10-13 and 15-17 and 19 are
    // EllemexClass's; the others fill the gaps in EllemexClass's member order.

    [ComImport, Guid("3A28589E-E79F-4A5E-AC86-62F5EE659E6E")]
    public interface IEllemex
    {
        /// <summary>
        /// BStr marshaling on both accessors makes the string cross as a COM BSTR in each
        /// direction, so a null string crosses as a null BSTR.
        /// </summary>
        [DispId(1)] string LanguageFile { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// bool marshals as a VARIANT_BOOL in COM interfaces, so true crosses as -1 and false as 0.
        /// </summary>
        [DispId(2)] bool EnableOverburn { get; [param: In] set; }
        [DispId(3)] int OverburnSize { get; [param: In] set; }
        /// <summary>
        /// LastError and ErrorLog are read-only; ClearErrors below is the only member here that
        /// acts on the engine's error state.
        /// </summary>
        [DispId(4)] string LastError { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(5)] string ErrorLog { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(6)] [return: MarshalAs(UnmanagedType.Interface)]
        EllemexDrives GetDrives([In] ELLEMEX_MEDIA_TYPE lVal);
        /// <summary>
        /// C# exposes this indexer as a read-only property named Item with dispatch id 7, so a
        /// media-type value looks up a BSTR; which string each media type yields is up to the
        /// engine.
        /// </summary>
        [DispId(7)] string this[[In] ELLEMEX_MEDIA_TYPE lVal] { [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// WriteBufferSize and RuntimeLanguageFile have setters only, so a value written here
        /// cannot be read back through this interface.
        /// </summary>
        [DispId(8)] int WriteBufferSize { [param: In] set; }
        [DispId(9)] string RuntimeLanguageFile { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// The engine returns the four parts through the ref shorts, and C# requires each variable
        /// to be assigned before the call, e.g. short a = 0, b = 0, c = 0, d = 0; read them after
        /// the call returns.
        /// </summary>
        [DispId(10)] void APIVersion([In, Out] ref short pmajhi, [In, Out] ref short pmajlo, [In, Out] ref short pminhi, [In, Out] ref short pminlo);
        [DispId(11)] void ClearErrors();
        [DispId(12)] void Abort();
    }

    /// <summary>
    /// IEllemex2 redeclares all twelve IEllemex members with the same DispIds before adding
    /// GetDiscImageInfo, LastDriveError, EnableDriveChangeCallback and CreateBlockAccessFromImage,
    /// so those four take the slots after the redeclared ones.
    /// </summary>
    [ComImport, Guid("795453EE-1506-4379-AFBD-E0BDF2005884")]
    public interface IEllemex2 : IEllemex
    {
        /// <summary>
        /// new hides the inherited IEllemex declaration in C# only; the COM object behind both is
        /// the same, and a call through an IEllemex2 reference uses this interface's own slot.
        /// </summary>
        [DispId(1)] new string LanguageFile { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(2)] new bool EnableOverburn { get; [param: In] set; }
        [DispId(3)] new int OverburnSize { get; [param: In] set; }
        [DispId(4)] new string LastError { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(5)] new string ErrorLog { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(6)] [return: MarshalAs(UnmanagedType.Interface)]
        new EllemexDrives GetDrives([In] ELLEMEX_MEDIA_TYPE lVal);
        [DispId(7)] new string this[[In] ELLEMEX_MEDIA_TYPE lVal] { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(8)] new int WriteBufferSize { [param: In] set; }
        [DispId(9)] new string RuntimeLanguageFile { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(10)] new void APIVersion([In, Out] ref short pmajhi, [In, Out] ref short pmajlo, [In, Out] ref short pminhi, [In, Out] ref short pminlo);
        [DispId(11)] new void ClearErrors();
        [DispId(12)] new void Abort();
        /// <summary>
        /// Takes the image file name as a BSTR and returns an IEllemexCDInfo, which declares no
        /// members here, so the result can only be held or passed on.
        /// </summary>
        [DispId(13)] [return: MarshalAs(UnmanagedType.Interface)]
        IEllemexCDInfo GetDiscImageInfo([In, MarshalAs(UnmanagedType.BStr)] string bstrImageFilename);
        [DispId(14)] ELLEMEX_DRIVE_ERROR LastDriveError { get; }
        [DispId(15)] void EnableDriveChangeCallback([In] bool bEnable);
        /// <summary>
        /// ComAliasName only records the type-library name of the parameter's enum; the value is
        /// marshaled as the underlying integer of ImageAccessMode either way.
        /// </summary>
        [DispId(16)] [return: MarshalAs(UnmanagedType.Interface)]
        IEllemexFileSystemBlockWriter CreateBlockAccessFromImage([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In, ComAliasName("TorsaVel.ImageAccessMode")] ImageAccessMode ImageAccessMode);
    }

    /// <summary>
    /// IEllemex3 repeats the sixteen IEllemex2 members and then adds LastErrors at dispatch id 17,
    /// so LastErrors sits after all of them.
    /// </summary>
    [ComImport, Guid("4DF07D91-636A-4817-85E7-6F80F0123EBC")]
    public interface IEllemex3 : IEllemex2
    {
        [DispId(1)] new string LanguageFile { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(2)] new bool EnableOverburn { get; [param: In] set; }
        [DispId(3)] new int OverburnSize { get; [param: In] set; }
        [DispId(4)] new string LastError { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(5)] new string ErrorLog { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(6)] [return: MarshalAs(UnmanagedType.Interface)]
        new EllemexDrives GetDrives([In] ELLEMEX_MEDIA_TYPE lVal);
        [DispId(7)] new string this[[In] ELLEMEX_MEDIA_TYPE lVal] { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(8)] new int WriteBufferSize { [param: In] set; }
        [DispId(9)] new string RuntimeLanguageFile { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(10)] new void APIVersion([In, Out] ref short pmajhi, [In, Out] ref short pmajlo, [In, Out] ref short pminhi, [In, Out] ref short pminlo);
        [DispId(11)] new void ClearErrors();
        [DispId(12)] new void Abort();
        [DispId(13)] [return: MarshalAs(UnmanagedType.Interface)]
        new IEllemexCDInfo GetDiscImageInfo([In, MarshalAs(UnmanagedType.BStr)] string bstrImageFilename);
        [DispId(14)] new ELLEMEX_DRIVE_ERROR LastDriveError { get; }
        [DispId(15)] new void EnableDriveChangeCallback([In] bool bEnable);
        [DispId(16)] [return: MarshalAs(UnmanagedType.Interface)]
        new IEllemexFileSystemBlockWriter CreateBlockAccessFromImage([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In, ComAliasName("TorsaVel.ImageAccessMode")] ImageAccessMode ImageAccessMode);
        /// <summary>
        /// ELLEMEX_LAST_ERRORS_FLAGS has the distinct bit values 1 and 2; the BSTR result comes
        /// back as a string, null when the engine returns a null BSTR.
        /// </summary>
        [DispId(17)] [return: MarshalAs(UnmanagedType.BStr)]
        string LastErrors([In] int iNum, [In, ComAliasName("TorsaVel.ELLEMEX_LAST_ERRORS_FLAGS")] ELLEMEX_LAST_ERRORS_FLAGS Flags);
    }

    /// <summary>
    /// IEllemex4 repeats the seventeen IEllemex3 members and then adds the set-only DVDOverburnSize
    /// at dispatch id 18.
    /// </summary>
    [ComImport, Guid("F32B14E8-5CD8-42F7-BA71-772672F5FC0F")]
    public interface IEllemex4 : IEllemex3
    {
        [DispId(1)] new string LanguageFile { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(2)] new bool EnableOverburn { get; [param: In] set; }
        [DispId(3)] new int OverburnSize { get; [param: In] set; }
        [DispId(4)] new string LastError { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(5)] new string ErrorLog { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(6)] [return: MarshalAs(UnmanagedType.Interface)]
        new EllemexDrives GetDrives([In] ELLEMEX_MEDIA_TYPE lVal);
        [DispId(7)] new string this[[In] ELLEMEX_MEDIA_TYPE lVal] { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(8)] new int WriteBufferSize { [param: In] set; }
        [DispId(9)] new string RuntimeLanguageFile { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(10)] new void APIVersion([In, Out] ref short pmajhi, [In, Out] ref short pmajlo, [In, Out] ref short pminhi, [In, Out] ref short pminlo);
        [DispId(11)] new void ClearErrors();
        [DispId(12)] new void Abort();
        [DispId(13)] [return: MarshalAs(UnmanagedType.Interface)]
        new IEllemexCDInfo GetDiscImageInfo([In, MarshalAs(UnmanagedType.BStr)] string bstrImageFilename);
        [DispId(14)] new ELLEMEX_DRIVE_ERROR LastDriveError { get; }
        [DispId(15)] new void EnableDriveChangeCallback([In] bool bEnable);
        [DispId(16)] [return: MarshalAs(UnmanagedType.Interface)]
        new IEllemexFileSystemBlockWriter CreateBlockAccessFromImage([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In, ComAliasName("TorsaVel.ImageAccessMode")] ImageAccessMode ImageAccessMode);
        [DispId(17)] [return: MarshalAs(UnmanagedType.BStr)]
        new string LastErrors([In] int iNum, [In, ComAliasName("TorsaVel.ELLEMEX_LAST_ERRORS_FLAGS")] ELLEMEX_LAST_ERRORS_FLAGS Flags);
        /// <summary>
        /// Set-only, unlike OverburnSize, which has both accessors.
        /// </summary>
        [DispId(18)] int DVDOverburnSize { [param: In] set; }
    }

    /// <summary>
    /// IEllemex5 redeclares only the methods at dispatch ids 6, 10 to 13 and 15 to 17 and then adds
    /// GetRoboDrivers at 19; properties such as LanguageFile and LastDriveError are reached through
    /// the IEllemex4 declarations it inherits.
    /// </summary>
    [ComImport, Guid("60489A31-AF64-46E6-8F49-E2FBC0340ACF")]
    public interface IEllemex5 : IEllemex4
    {
        [DispId(6)] [return: MarshalAs(UnmanagedType.Interface)]
        new EllemexDrives GetDrives([In] ELLEMEX_MEDIA_TYPE lVal);
        [DispId(10)] new void APIVersion([In, Out] ref short pmajhi, [In, Out] ref short pmajlo, [In, Out] ref short pminhi, [In, Out] ref short pminlo);
        [DispId(11)] new void ClearErrors();
        [DispId(12)] new void Abort();
        [DispId(13)] [return: MarshalAs(UnmanagedType.Interface)]
        new IEllemexCDInfo GetDiscImageInfo([In, MarshalAs(UnmanagedType.BStr)] string bstrImageFilename);
        [DispId(15)] new void EnableDriveChangeCallback([In] bool bEnable);
        [DispId(16)] [return: MarshalAs(UnmanagedType.Interface)]
        new IEllemexFileSystemBlockWriter CreateBlockAccessFromImage([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In, ComAliasName("TorsaVel.ImageAccessMode")] ImageAccessMode ImageAccessMode);
        [DispId(17)] [return: MarshalAs(UnmanagedType.BStr)]
        new string LastErrors([In] int iNum, [In, ComAliasName("TorsaVel.ELLEMEX_LAST_ERRORS_FLAGS")] ELLEMEX_LAST_ERRORS_FLAGS Flags);
        [DispId(19)] [return: MarshalAs(UnmanagedType.Interface)]
        IEllemexRoboDrivers GetRoboDrivers();
    }
    /// <summary>Coclass interface of EllemexClass.</summary>
    [ComImport, Guid("60489A31-AF64-46E6-8F49-E2FBC0340ACF"), CoClass(typeof(EllemexClass))]
    public interface Ellemex : IEllemex5, _IEllemexEvents_Event
    {
    }

    [ComImport, Guid("DAF36427-F69E-403B-A4A1-C382A7B3E604")]
    public interface IEllemexDataInputStream
    {
        /// <summary>
        /// UnmanagedType.Struct on an object parameter marshals it as a VARIANT, so a byte[] passed
        /// as varBuffer travels as a SAFEARRAY inside it, with lSize sent beside it as a separate
        /// count.
        /// </summary>
        [DispId(1)]
        void Write([In, MarshalAs(UnmanagedType.Struct)] object varBuffer, [In] int lSize);
    }

    /// <summary>
    /// IEllemexDataInputStream2 adds nothing of its own; it redeclares Write with the same DispId
    /// so the method has a slot in this interface.
    /// </summary>
    [ComImport, Guid("5B23E0BD-02A4-47E7-AE1F-94D1556E56E6")]
    public interface IEllemexDataInputStream2 : IEllemexDataInputStream
    {
        [DispId(1)]
        new void Write([In, MarshalAs(UnmanagedType.Struct)] object varBuffer, [In] int lSize);
    }

    /// <summary>
    /// Base of IEllemexDirectoryContainer; the DispIds of Item and GetEnumerator are the ones it
    /// redeclares, Count takes the id 1 left free there.
    /// </summary>
    [ComImport, Guid("899CD844-4283-418F-8CA8-36D11D04560D"), DefaultMember("Item")]
    public interface IEllemexDirectory
    {
        /// <summary>
        /// DispId 0 is DISPID_VALUE, so together with DefaultMember("Item") an indexed late-bound
        /// access to the directory reaches Item.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IEllemexDirectoryEntry Item([In] int Index);
        [DispId(1)]
        int Count { get; }
        /// <summary>
        /// Uses the same dispatch id and custom marshaler as EllemexVideoItemsClass.GetEnumerator,
        /// which lets foreach run over a directory from .NET.
        /// </summary>
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Declares nothing of its own, so a call through it to an inherited IEllemexFileSystemContent
    /// member reaches the object through that base interface.
    /// </summary>
    [ComImport, Guid("55CE16AB-CC30-4E76-8EC2-0D0D518B4D30")]
    public interface IEllemexFileSystemDescContainer : IEllemexFileSystemContent
    {
    }

    /// <summary>
    /// Empty like IEllemexTrack2; its members come only from IEllemexISOTrack.
    /// </summary>
    [ComImport, Guid("0554F8B5-4726-49CF-8250-53C0D846C9D0")]
    public interface IEllemexISOTrack2 : IEllemexISOTrack
    {
    }

    [ComImport, Guid("30998473-4E66-49BE-9351-6CC4EBFB3631")]
    public interface IEllemexTrack2 : IEllemexTrack
    {
    }

    // Coclass interfaces: each takes the Guid of the first interface its class implements.

    [ComImport, Guid("3F0F9F13-92CE-11D4-8215-08CB77000000"), CoClass(typeof(EllemexDrivesClass))]
    public interface EllemexDrives : IEllemexDrives { }

    /// <summary>
    /// Its Guid differs from EllemexVideoItemsClass's class Guid, because a coclass interface names
    /// an interface and CoClass names the class.
    /// </summary>
    [ComImport, Guid("91ACD763-9A4C-11D4-8235-86C3F4000000"), CoClass(typeof(EllemexVideoItemsClass))]
    public interface EllemexVideoItems : IEllemexVideoItems { }

    /// <summary>
    /// Shares its Guid with IEllemexDataInputStream2, so a cast to either asks the object for the
    /// same interface; new EllemexDataInputStream() creates an EllemexDataInputStreamClass through
    /// the CoClass attribute.
    /// </summary>
    [ComImport, Guid("5B23E0BD-02A4-47E7-AE1F-94D1556E56E6"), CoClass(typeof(EllemexDataInputStreamClass))]
    public interface EllemexDataInputStream : IEllemexDataInputStream2 { }

    [ComImport, Guid("92C9EFDC-CDA1-4C52-9AEA-D1A89F7724AF"), CoClass(typeof(EllemexDirectoryContainerClass))]
    public interface EllemexDirectoryContainer : IEllemexDirectoryContainer { }

    [ComImport, Guid("35AE74CE-6BEA-4435-8A0E-458A78618A55"), CoClass(typeof(EllemexDirectoryEntryContainerClass))]
    public interface EllemexDirectoryEntryContainer : IEllemexDirectoryEntryContainer { }

    [ComImport, Guid("D631EDD3-FBE9-4121-B2F2-671BD92F1180"), CoClass(typeof(EllemexFSPartitionInfoClass))]
    public interface EllemexFSPartitionInfo : IEllemexFSPartitionInfo { }

    [ComImport, Guid("42271918-62C2-4D93-A632-7A044858B92C"), CoClass(typeof(EllemexFileContentClass))]
    public interface EllemexFileContent : IEllemexFileContent { }

    /// <summary>
    /// Shares its Guid with IEllemexFileSystemDescContainer, the interface it extends.
    /// </summary>
    [ComImport, Guid("55CE16AB-CC30-4E76-8EC2-0D0D518B4D30"), CoClass(typeof(EllemexFileSystemDescContainerClass))]
    public interface EllemexFileSystemDescContainer : IEllemexFileSystemDescContainer { }

    [ComImport, Guid("E1A46623-9FD3-11D4-824D-B0D52C000000"), CoClass(typeof(EllemexFilesClass))]
    public interface EllemexFiles : IEllemexFiles { }

    [ComImport, Guid("E1A46627-9FD3-11D4-824D-B0D52C000000"), CoClass(typeof(EllemexFoldersClass))]
    public interface EllemexFolders : IEllemexFolders { }

    [ComImport, Guid("B3C9B759-AAB9-41B1-BC6C-237C14142FAB"), CoClass(typeof(EllemexFreestyleTracksClass))]
    public interface EllemexFreestyleTracks : IEllemexFreestyleTracks { }

    /// <summary>
    /// Shares its Guid with IEllemexISOTrack2, the interface it extends.
    /// </summary>
    [ComImport, Guid("0554F8B5-4726-49CF-8250-53C0D846C9D0"), CoClass(typeof(EllemexISOTrackClass))]
    public interface EllemexISOTrack : IEllemexISOTrack2 { }

    [ComImport, Guid("77B17EA5-9E36-11D4-8244-2CFED9000000"), CoClass(typeof(EllemexRelativeIndexBlkPositionsClass))]
    public interface EllemexRelativeIndexBlkPositions : IEllemexRelativeIndexBlkPositions { }

    [ComImport, Guid("25800C29-03E6-48FB-868D-270C3347D482"), CoClass(typeof(EllemexSpeedsClass))]
    public interface EllemexSpeeds : IEllemexSpeeds { }

    /// <summary>
    /// Shares its Guid with IEllemexTrack2, the interface it extends.
    /// </summary>
    [ComImport, Guid("30998473-4E66-49BE-9351-6CC4EBFB3631"), CoClass(typeof(EllemexTrackClass))]
    public interface EllemexTrack : IEllemexTrack2 { }

    [ComImport, Guid("C50612C1-9598-11D4-821E-2A4052000000"), CoClass(typeof(EllemexTracksClass))]
    public interface EllemexTracks : IEllemexTracks { }

    [ComImport, Guid("DDF6F811-05AB-48AE-9404-0F65C74A563E"), CoClass(typeof(EllemexVMSInfoClass))]
    public interface EllemexVMSInfo : IEllemexVMSInfo { }

    // Interfaces that are only passed around: no member of them is called or implemented here.

    [ComImport, Guid("596E8591-9ED6-4333-A8DB-27C63F20B4F0")] public interface EllemexAudioTracks { }
    /// <summary>
    /// Arrives in _IEllemexDriveEvents.OnDoneImport and OnDoneImport2 beside the imported folder.
    /// </summary>
    [ComImport, Guid("10E706A8-E4B9-4485-9746-8F11E74C46DD")] public interface EllemexCDStamp { }
    /// <summary>
    /// Handed to the OnDlgMessageBox handler together with the ref Response it answers through.
    /// </summary>
    [ComImport, Guid("0B67AE67-96FC-4AEF-A825-168525C8D19A")] public interface EllemexDlgMessageBox { }
    [ComImport, Guid("1804C050-F674-4A43-AF5F-0AE5E1F02069")] public interface EllemexFile { }
    [ComImport, Guid("21C43A53-120C-4F3E-BB0D-82C240364EBF")] public interface EllemexFileProducer { }
    [ComImport, Guid("6C04A34C-F189-4FE2-B555-5C5AEAB1B485")] public interface EllemexFileSystemBlock { }
    [ComImport, Guid("ABCA4FAD-B5C4-4288-89FC-987EC27A35EA")] public interface EllemexFileSystemTrackOptions { }
    /// <summary>
    /// OnDoneImport passes it by ref, so a handler can replace the folder it receives.
    /// </summary>
    [ComImport, Guid("2AC74624-F816-47D5-B35C-E3B41F23ACE0")] public interface EllemexFolder { }
    [ComImport, Guid("92BAAF34-0317-42BE-BF06-99DDCD5FFAC3")] public interface EllemexFreestyleTrack { }
    /// <summary>
    /// Delivered only by OnDoneImport2, together with its ELLEMEX_IMPORT_DATA_TRACK_RESULT.
    /// </summary>
    [ComImport, Guid("BA8E047E-C56B-4C61-997E-AB08011E4558")] public interface EllemexImportDataTrackInfo { }
    /// <summary>
    /// Passed to OnOverburn2 as input only; the handler answers through Response.
    /// </summary>
    [ComImport, Guid("047150DF-715A-4047-83CB-0433526AAB3B")] public interface EllemexOverburnInfo { }
    /// <summary>
    /// Returned by EllemexVideoItemsClass.Item and accepted by Add, so items can move between
    /// collections without being read here.
    /// </summary>
    [ComImport, Guid("C4B9D186-9A88-4A20-A3A7-68C6CA71D82F")] public interface EllemexVideoItem { }
    [ComImport, Guid("882FDA52-19C7-413D-9732-34794A382219")] public interface EllemexVMSSession { }
    /// <summary>
    /// Returned by GetDiscImageInfo and delivered to the OnDoneCDInfo handler as input only.
    /// </summary>
    [ComImport, Guid("759C9806-B353-41C5-BC6D-102E4E997AA2")] public interface IEllemexCDInfo { }
    /// <summary>
    /// Returned by CreateBlockAccessFromImage; with no members declared, it can only be held or
    /// passed on.
    /// </summary>
    [ComImport, Guid("7BA72C89-570D-45B3-9E5C-84D6B03CA731")] public interface IEllemexFileSystemBlockWriter { }
    /// <summary>
    /// OnTempSpace passes the free and needed space as IInt64 objects; this declaration gives no
    /// member to read their values.
    /// </summary>
    [ComImport, Guid("6E8F8FD6-CE31-479C-AB17-388F7E1D90DB")] public interface IInt64 { }
}

namespace EllemexVisionAPI
{
    using System.Runtime.InteropServices;

    /// <summary>Parameter type of IEllemexDrive6.BurnNVAPI; only passed through.</summary>
    [ComImport, Guid("93A76C12-6ECE-4482-8296-5B8F6B2C1CB2")]
    public interface IEllemexBurnContext { }
}
