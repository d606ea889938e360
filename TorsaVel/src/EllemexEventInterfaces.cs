#pragma warning disable CS1591

namespace TorsaVel
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport with this Guid makes new EllemexVideoItemsClass() create the COM object registered
    /// under that CLSID, and FCanCreate marks it creatable. ClassInterfaceType.None generates no
    /// class interface, so members are reached through the interfaces listed. DefaultMember("Item")
    /// pairs with DispId 0 on Item, so default-member access resolves to Item.
    /// </summary>
    [ComImport()]
    [DefaultMember("Item")]
    [Guid("D4AD8206-C45B-4240-A090-E063A222B66C")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class EllemexVideoItemsClass : IEllemexVideoItems, EllemexVideoItems, IEnumerable
    {
        /// <summary>
        /// The call goes straight to the COM object, and the returned interface pointer comes back
        /// wrapped for managed use. The valid range of Index is set on the COM side. A failing
        /// HRESULT from it is turned into an exception, because no PreserveSig is applied.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EllemexVideoItem Item([In()] int Index);
        
        /// <summary>
        /// The item is passed as a COM interface pointer; a managed object passed here must itself
        /// be a COM-backed EllemexVideoItem.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        public virtual extern void Add([In()] [MarshalAs(UnmanagedType.Interface)] EllemexVideoItem pNewVal);
        
        /// <summary>
        /// Removal is by position, not by item. Late-bound callers and the type library know this
        /// method by DispId 3, so that number must not change.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        public virtual extern void Remove([In()] int Index);
        
        /// <summary>
        /// DispId -4 is the standard new-enumerator id. The custom marshaler wraps the IEnumVARIANT
        /// the object returns in a managed IEnumerator, which is what lets foreach walk the
        /// collection. FRestricted hides the member from scripting and browsers but not from this
        /// managed call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a" +
            "3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Source and destination positions passed to OnRoboMoveCD. They cross COM as plain integers,
    /// so each explicit number has to stay equal to the engine's.
    /// </summary>
    public enum ROBOMOVENODE
    {
        
        RMN_INPUT = 0,
        
        RMN_RECORDER = 1,
        
        RMN_OUTPUT = 2,
        
        RMN_PRINTER = 3,
        
        RMN_WASTEBIN = 4,
    }
    
    /// <summary>
    /// Category of the text passed to OnRoboMoveUserMessage. As with ROBOMOVENODE, only the
    /// explicit numbers cross the interface.
    /// </summary>
    public enum ROBOUSERMESSAGETYPE
    {
        
        RUMT_ERROR = 0,
        
        RUMT_WARNING = 1,
        
        RUMT_QUESTION = 2,
        
        RUMT_HINT = 3,
    }
    
    /// <summary>
    /// The engine calls a sink implementing this through IDispatch::Invoke and matches methods by
    /// DispId rather than by name or declaration order. Renaming a method therefore has no effect
    /// on dispatch, while changing a DispId disconnects that callback.
    /// </summary>
    [ComImport()]
    [Guid("2C6C9F62-1447-4CDA-8000-B8C97EB4D30B")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IEllemexAudioTrackEvents
    {
        
        /// <summary>
        /// Length and Data both travel in and out. UnmanagedType.Struct marshals Data as a VARIANT,
        /// so a handler may replace the object, and the replacement goes back to the engine
        /// together with the updated Length.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        void OnReadAudioBurn([In()] [Out()] ref int Length, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object Data);
        
        /// <summary>
        /// In a COM interface, bool marshals by default as VARIANT_BOOL. Because it is passed by
        /// ref, the handler's final value is copied back when the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        void OnEOF([In()] [Out()] ref bool Eof);
        
        /// <summary>
        /// Same in/out bool shape as OnEOF. The delegate below mirrors it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        void OnError([In()] [Out()] ref bool Error);
    }
    
    /// <summary>
    /// Matches OnEOF parameter for parameter, ref included, so a handler bound through this
    /// delegate can still write Eof back. ComVisible(false) keeps the delegate type out of what COM
    /// sees.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IEllemexAudioTrackEvents_OnEOFEventHandler([In()] [Out()] ref bool Eof);
    
    /// <summary>
    /// Mirrors OnError, keeping the in/out ref bool.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IEllemexAudioTrackEvents_OnErrorEventHandler([In()] [Out()] ref bool Error);

    /// <summary>
    /// Progress, logging, phase and completion callbacks for drive work. Methods with [In, Out] ref
    /// parameters let the handler return a value. DispIds 14 through 20 take only [In] parameters,
    /// so the handler cannot answer through their arguments.
    /// </summary>
    [ComImport()]
    [Guid("7DC919C5-94D3-11D4-821C-D08D42000000")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IEllemexDriveEvents
    {
        
        /// <summary>
        /// Both values are by ref. Whatever the handler assigns to Abort or ProgressInPercent is
        /// what the caller reads after the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        void OnProgress([In()] [Out()] ref int ProgressInPercent, [In()] [Out()] ref bool Abort);
        
        /// <summary>
        /// Text is a BSTR passed by ref, so a handler that assigns a new string hands that string
        /// back along with TextType.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        void OnAddLogLine([In()] [Out()] ref ELLEMEX_TEXT_TYPE TextType, [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Text);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        void OnSetPhase([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Text);
        
        /// <summary>
        /// The single bool is in/out like the others here, so the value the handler leaves is
        /// returned to the engine.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        void OnDisableAbort([In()] [Out()] ref bool EnableAbort);
        
        /// <summary>
        /// Data arrives as a VARIANT (UnmanagedType.Struct). The handler receives whatever boxed
        /// type the engine put there and must check its runtime type before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        void OnWriteDAE([In()] [Out()] ref int ignore, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object Data);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(6)]
        void OnDoneDAE([In()] [Out()] ref bool Ok);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        void OnDoneErase([In()] [Out()] ref bool Ok);
        
        /// <summary>
        /// StatusCode is passed by ref here, unlike the by-value status codes of the BAO callbacks
        /// at DispIds 18 to 20.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        void OnDoneBurn([In()] [Out()] ref ELLEMEX_BURN_ERROR StatusCode);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(9)]
        void OnAborted([In()] [Out()] ref bool Abort);
        
        /// <summary>
        /// Every argument is [In, Out] by ref, including the folder and stamp interfaces, so a
        /// handler could substitute other interface pointers. OnDoneImport2 carries the same kinds
        /// of objects by value, plus import info and a result code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(10)]
        void OnDoneImport([In()] [Out()] ref bool Ok, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref EllemexFolder Folder, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref EllemexCDStamp CDStamp);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(11)]
        void OnMajorPhase([In()] [Out()] ref ELLEMEX_MAJOR_PHASE phase);
        
        /// <summary>
        /// Same in/out pair as OnProgress, under a separate DispId, so a sink tells the two apart
        /// by which method is invoked.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(12)]
        void OnSubTaskProgress([In()] [Out()] ref int ProgressInPercent, [In()] [Out()] ref bool Abort);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(13)]
        void OnDoneWaitForMedia([In()] [Out()] ref bool Success);
        
        /// <summary>
        /// The IEllemexCDInfo arrives [In] only, so the handler can read it but cannot hand a
        /// different object back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        void OnDoneCDInfo([In()] [MarshalAs(UnmanagedType.Interface)] IEllemexCDInfo pCDInfo);
        
        /// <summary>
        /// Every parameter is by value, so this is a notification only. The import outcome is split
        /// across bOk and importResult.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        void OnDoneImport2([In()] bool bOk, [In()] [MarshalAs(UnmanagedType.Interface)] EllemexFolder pFolder, [In()] [MarshalAs(UnmanagedType.Interface)] EllemexCDStamp pCDStamp, [In()] [MarshalAs(UnmanagedType.Interface)] EllemexImportDataTrackInfo pImportInfo, [In()] ELLEMEX_IMPORT_DATA_TRACK_RESULT importResult);
        
        /// <summary>
        /// Shares its name with _IEllemexEvents.OnDriveStatusChanged but belongs to a different
        /// interface, with a different DispId and no host or target ids.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(16)]
        void OnDriveStatusChanged([In()] ELLEMEX_DRIVESTATUS_RESULT driveStatus);
        
        /// <summary>
        /// bOk and BlockSize are both by value. The handler only receives the estimate.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(17)]
        void OnDoneEstimateTrackSize([In()] bool bOk, [In()] int BlockSize);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(18)]
        void OnDoneBAOCreateHandle([In()] ELLEMEX_BURN_ERROR StatusCode);
        
        /// <summary>
        /// Carries the status together with the number of bytes written as a 32-bit int, both by
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(19)]
        void OnDoneBAOWriteToFile([In()] ELLEMEX_BURN_ERROR StatusCode, [In()] int lNumberOfBytesWritten);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        void OnDoneBAOCloseHandle([In()] ELLEMEX_BURN_ERROR StatusCode);

        /// <summary>
        /// pbSuccess is by ref, so the handler's final value goes back to the engine. It is the
        /// only in/out callback in this interface after DispId 13.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(21)]
        void OnRoboPrintLabel([In()] [Out()] ref bool pbSuccess);
    }
    
    /// <summary>
    /// This delegate and each one after it repeats one drive-event method's parameters exactly,
    /// including ref and marshaling attributes. A bound handler can therefore write back wherever
    /// the interface method allows.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnAbortedEventHandler([In()] [Out()] ref bool Abort);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDisableAbortEventHandler([In()] [Out()] ref bool EnableAbort);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDoneBAOCloseHandleEventHandler([In()] ELLEMEX_BURN_ERROR StatusCode);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDoneBAOCreateHandleEventHandler([In()] ELLEMEX_BURN_ERROR StatusCode);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDoneBAOWriteToFileEventHandler([In()] ELLEMEX_BURN_ERROR StatusCode, [In()] int lNumberOfBytesWritten);
    
    /// <summary>
    /// Keeps StatusCode as ref, matching OnDoneBurn. A by-value version would lose the handler's
    /// write-back.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDoneBurnEventHandler([In()] [Out()] ref ELLEMEX_BURN_ERROR StatusCode);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDoneCDInfoEventHandler([In()] [MarshalAs(UnmanagedType.Interface)] IEllemexCDInfo pCDInfo);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDoneDAEEventHandler([In()] [Out()] ref bool Ok);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDoneEraseEventHandler([In()] [Out()] ref bool Ok);
    
    /// <summary>
    /// Both parameters are by value, matching OnDoneEstimateTrackSize.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDoneEstimateTrackSizeEventHandler([In()] bool bOk, [In()] int BlockSize);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDoneWaitForMediaEventHandler([In()] [Out()] ref bool Success);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnDriveStatusChangedEventHandler([In()] ELLEMEX_DRIVESTATUS_RESULT driveStatus);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnMajorPhaseEventHandler([In()] [Out()] ref ELLEMEX_MAJOR_PHASE phase);
    
    /// <summary>
    /// The ref pair lets a handler bound here set Abort exactly as an interface sink would.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnProgressEventHandler([In()] [Out()] ref int ProgressInPercent, [In()] [Out()] ref bool Abort);

    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnRoboPrintLabelEventHandler([In()] [Out()] ref bool pbSuccess);
    
    [ComVisible(false)]
    public delegate void _IEllemexDriveEvents_OnSubTaskProgressEventHandler([In()] [Out()] ref int ProgressInPercent, [In()] [Out()] ref bool Abort);
    
    /// <summary>
    /// Dispatch-only source interface for prompts the engine raises while it runs. Most callbacks
    /// take a ref ELLEMEX_RESPONSE, and the value the handler leaves in it is the answer the engine
    /// acts on.
    /// </summary>
    [ComImport()]
    [Guid("F3FBC8E6-93A3-11D4-8217-A85459000000")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IEllemexEvents
    {
        
        /// <summary>
        /// Response is the only argument. The value the handler assigns is the answer returned to
        /// the engine.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        void OnAutoInsert([In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        void OnDisconnectRestart([In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        void OnDisconnect([In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        /// <summary>
        /// Takes no parameters, so nothing the handler does is returned through the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        void OnAutoInsertRestart();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        void OnRestart();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(6)]
        void OnSettingsRestart([In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        void OnOverburn([In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        void OnCopyQualityLoss([In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(9)]
        void OnCopyFullRisk([In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(10)]
        void OnNoTrackFound();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(11)]
        void OnMegaFatal();
        
        /// <summary>
        /// The wait type and its localized text are both in/out, so a handler may replace either
        /// before returning.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(12)]
        void OnWaitCD([In()] [Out()] ref ELLEMEX_WAITCD_TYPE WaitCD, [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string WaitCDLocalizedText);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(13)]
        void OnWaitCDReminder();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        void OnWaitCDDone();
        
        /// <summary>
        /// Both the problem set and the response are in/out. The handler reads AudioProblems and
        /// answers through Response.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        void OnAudioProblems([In()] [Out()] ref ELLEMEX_AUDIO_PROBLEMS AudioProblems, [In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        /// <summary>
        /// Filename is a BSTR passed by ref. A handler that assigns a path returns it to the
        /// engine, and one that leaves it returns the incoming value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(16)]
        void OnFileSelImage([In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Filename);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(17)]
        void OnNonEmptyCDRW([In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        /// <summary>
        /// All four values, two media types and their names, are in/out, so the handler can change
        /// any of them before returning.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(18)]
        void OnWaitCDMediaInfo([In()] [Out()] ref ELLEMEX_MEDIA_TYPE LastDetectedMedia, [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string LastDetectedMediaName, [In()] [Out()] ref ELLEMEX_MEDIA_TYPE RequestedMedia, [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string RequestedMediaName);
        
        /// <summary>
        /// hostID, targetID and driveStatus are plain by-value arguments, so the handler only
        /// receives them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(19)]
        void OnDriveStatusChanged([In()] int hostID, [In()] int targetID, [In()] ELLEMEX_DRIVECHANGE_RESULT driveStatus);
        
        /// <summary>
        /// pOverburnInfo is [In] only. The handler's answer goes back solely through Response.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        void OnOverburn2([In()] [MarshalAs(UnmanagedType.Interface)] EllemexOverburnInfo pOverburnInfo, [In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        /// <summary>
        /// The message-box object is passed in. The handler's choice goes back through Response.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(21)]
        void OnDlgMessageBox([In()] [MarshalAs(UnmanagedType.Interface)] EllemexDlgMessageBox pDlgMessageBox, [In()] [Out()] ref ELLEMEX_RESPONSE Response);
        
        /// <summary>
        /// pbstrNewTempDir comes in and goes back, so a handler that leaves it keeps the engine's
        /// folder. The space amounts
        /// come as IInt64 objects rather than plain numbers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(22)]
        void OnTempSpace([In()] [MarshalAs(UnmanagedType.BStr)] string bstrCurrentDir, [In()] [MarshalAs(UnmanagedType.Interface)] IInt64 pi64FreeSpace, [In()] [MarshalAs(UnmanagedType.Interface)] IInt64 pi64SpaceNeeded, [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string pbstrNewTempDir);

        /// <summary>
        /// id and both nodes are by value. ComAliasName records that the type library names these
        /// parameters by the ROBOMOVENODE alias.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(23)]
        void OnRoboMoveCD([In()] int id, [In()] [ComAliasName("TorsaVel.ROBOMOVENODE")] ROBOMOVENODE rmnSource, [In()] [ComAliasName("TorsaVel.ROBOMOVENODE")] ROBOMOVENODE rmnDestination);
        
        /// <summary>
        /// Carries only the id, with no source or destination nodes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(24)]
        void OnRoboMoveCDDone([In()] int id);
        
        /// <summary>
        /// messageType and bstrMessage come in by value. The reply is whatever the handler leaves
        /// in Response.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(25)]
        void OnRoboMoveUserMessage([In()] [ComAliasName("TorsaVel.ROBOUSERMESSAGETYPE")] ROBOUSERMESSAGETYPE messageType, [In()] [MarshalAs(UnmanagedType.BStr)] string bstrMessage, [In()] [Out()] ref ELLEMEX_RESPONSE Response);
    }
}
