/*
 * Declares the managed side of a COM event and constant surface: delegate types that managed code
 * can attach to the native object's events, two IDispatch event interfaces, and int-backed enums
 * whose numbers must match the native side. Most event delegates pass a ref ELLEMEX_RESPONSE, so
 * the handler's answer is marshalled back to the native caller once the handler returns. No type
 * here holds state or requires any order of calls. The enum values are compared as plain integers
 * across the COM boundary, so renumbering or reordering members changes their meaning.
 */
namespace TorsaVel {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Both parameters are In/Out by reference, so the handler sees the problem set the caller
    /// reports and may change it as well as Response; both values travel back to the native caller.
    /// ComVisibleAttribute(false) keeps this and the other delegate types from being exposed to
    /// COM.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnAudioProblemsEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_AUDIO_PROBLEMS AudioProblems, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnAutoInsertEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    /// <summary>
    /// Parameterless handlers like this one carry no data and return nothing, so the event firing
    /// is the whole message; the same holds for the other empty-signature delegates below.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnAutoInsertRestartEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnCopyFullRiskEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnCopyQualityLossEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnDisconnectEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnDisconnectRestartEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    /// <summary>
    /// The dialog object arrives as a COM interface pointer, so the handler works on the live
    /// native object rather than a copy, then answers through Response.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnDlgMessageBoxEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexDlgMessageBox pDlgMessageBox, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    /// <summary>
    /// All three parameters are in-only values, so this handler can observe a drive change but has
    /// no way to send an answer back.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnDriveStatusChangedEventHandler([System.Runtime.InteropServices.InAttribute()] int hostID, [System.Runtime.InteropServices.InAttribute()] int targetID, [System.Runtime.InteropServices.InAttribute()] ELLEMEX_DRIVECHANGE_RESULT driveStatus);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnMegaFatalEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnNoTrackFoundEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnNonEmptyCDRWEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    /// <summary>
    /// Differs from the plain overburn handler below by also passing an EllemexOverburnInfo
    /// interface, so a handler can inspect details before choosing a Response.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnOverburn2EventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] EllemexOverburnInfo pOverburnInfo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnOverburnEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnRestartEventHandler();
    
    /// <summary>
    /// The id is passed in by value only; nothing flows back from this handler.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnRoboMoveCDDoneEventHandler([System.Runtime.InteropServices.InAttribute()] int id);
    
    /// <summary>
    /// ComAliasNameAttribute records that the source and destination parameters carry the
    /// TorsaVel.ROBOMOVENODE type-library alias; both arrive by value and cannot be changed by the
    /// handler.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnRoboMoveCDEventHandler([System.Runtime.InteropServices.InAttribute()] int id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ROBOMOVENODE")] ROBOMOVENODE rmnSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ROBOMOVENODE")] ROBOMOVENODE rmnDestination);
    
    /// <summary>
    /// The message text is marshalled as a BSTR and is read-only to the handler; only Response is
    /// returned.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnRoboMoveUserMessageEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ROBOUSERMESSAGETYPE")] ROBOUSERMESSAGETYPE messageType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrMessage, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnSettingsRestartEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_RESPONSE Response);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnWaitCDDoneEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexEvents_OnWaitCDReminderEventHandler();
    
    /// <summary>
    /// ComImportAttribute with the GUID binds this declaration to an existing COM interface.
    /// Because it is IDispatch-only, calls are routed by DispId through Invoke, so each
    /// DispIdAttribute number must match the native dispinterface while member order here does not
    /// matter. FHidden marks it hidden in type-library browsers.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("87C56C39-6038-4EF6-ACF7-03302E618FE2")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface _IEllemexFileProducerEvents {
        
        /// <summary>
        /// All three parameters are In/Out, so an implementer can hand back a stream through
        /// pStream and report a failure through pError, and can also change id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void OnProduceFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IEllemexDataInputStream pStream, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_ENTRY_ERROR pError);
    }
    
    /// <summary>
    /// Repeats the OnProduceFile signature so that a delegate can stand for that dispinterface
    /// method.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexFileProducerEvents_OnProduceFileEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int id, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IEllemexDataInputStream pStream, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref ELLEMEX_ENTRY_ERROR pError);
    
    /// <summary>
    /// A second dispinterface, whose three methods are matched by DispIds 1, 2 and 3.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.GuidAttribute("7A2E9A9E-0D87-46D9-84B1-21B30AE4BD66")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface _IEllemexFreestyleTrackEvents {
        
        /// <summary>
        /// Data is marshalled as a VARIANT, because UnmanagedType.Struct is applied to an object;
        /// Length is In/Out, so the implementer can report a length back along with the data.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void OnReadFreestyleBurn([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int Length, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Data);
        
        /// <summary>
        /// Eof is In/Out, so the implementer answers by setting it before returning.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void OnEOF([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool Eof);
        
        /// <summary>
        /// Error is In/Out in the same way as Eof, so the answer is whatever the implementer leaves
        /// in it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void OnError([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool Error);
    }
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexFreestyleTrackEvents_OnEOFEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool Eof);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IEllemexFreestyleTrackEvents_OnErrorEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool Error);
    
    /// <summary>
    /// Codes are contiguous from 0 to 11, with errOK at 0 and each other member a distinct
    /// condition; callers compare against these exact numbers.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0001 {
        
        errOK = 0,
        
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
        
        errFileLocked = 11,
    }
    
    /// <summary>
    /// Only two kinds, 0 and 1, so a default-initialized variable of this type reads as vtData.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0002 {
        
        vtData = 0,
        
        vtAudio = 1,
    }
    
    /// <summary>
    /// Values run contiguously from 0 to 17; the reserved members occupy 13, 14, 16 and 17, so
    /// etMediumInfo keeps the number 15.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0003 {
        
        etMRWReadDefectiveManagementInfo = 0,
        
        etDVDPRWFormatExtension = 1,
        
        etSectorMappingControlExtension = 2,
        
        etBlankAreaControlExtension = 3,
        
        etIllegalBlockAccessExtension = 4,
        
        etHDPartitionInfo = 5,
        
        etHDUsedBlockAccessExtention = 6,
        
        etSectorPatchControlExtension = 7,
        
        etHDPartitionLocker = 8,
        
        etMediumCDStamp = 9,
        
        etFragmentReservation = 10,
        
        etUDFImageEditExtension = 11,
        
        etSessionControl = 12,
        
        etEllemexFSBAExtensionReserved1 = 13,
        
        etEllemexFSBAExtensionReserved2 = 14,
        
        etMediumInfo = 15,
        
        etEllemexFSBAExtensionReserved3 = 16,
        
        etEllemexFSBAExtensionReserved4 = 17,
    }
    
    /// <summary>
    /// eIllegalAccessMode is -1, outside the 0 to 4 range; no member has the value 3, so a cast
    /// from 3 gives an unnamed value.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0004 {
        
        eNoWriting = 0,
        
        ePacketWriting = 1,
        
        eManagedMRW = 2,
        
        eRawMRW = 4,
        
        eIllegalAccessMode = -1,
    }
    
    /// <summary>
    /// As in the previous enum, -1 marks the illegal mode, apart from the valid 0 and 1.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0005 {
        
        eIAReadOnly = 0,
        
        eIAReadWrite = 1,
        
        eIAIllegalAccessMode = -1,
    }
    
    /// <summary>
    /// Four severities numbered 0 to 3, with NDIT_INFO as the default value.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0006 {
        
        NDIT_INFO = 0,
        
        NDIT_WARNING = 1,
        
        NDIT_ERROR = 2,
        
        NDIT_QUESTION = 3,
    }
    
    /// <summary>
    /// Six button sets numbered 0 to 5, with NDMT_OK as the default value.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0007 {
        
        NDMT_OK = 0,
        
        NDMT_YESNO = 1,
        
        NDMT_OKCANCEL = 2,
        
        NDMT_RETRYCANCEL = 3,
        
        NDMT_ABORTRETRYIGNORE = 4,
        
        NDMT_YESNOCANCEL = 5,
    }
    
    /// <summary>
    /// Both members are single bits and none is zero, so combining them gives 3; without
    /// FlagsAttribute, ToString on 3 prints "3", and default(T) prints "0".
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0008 {
        
        NCDIMF_VIRTUALMULTISESSION = 1,
        
        NCDIMF_HDB_SUPPORTED = 2,
    }
    
    public enum __MIDL___MIDL_itf_Ellemex_0000_0009 {
        
        ELLEMEX_VIDEO_RESOLUTION_PAL = 0,
        
        ELLEMEX_VIDEO_RESOLUTION_NTSC = 1,
    }
    
    /// <summary>
    /// The only member is 1, so default(T) is 0, which has no name here.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0010 {
        
        ELLEMEX_REQUIRE_EMPTY_DISC = 1,
    }
    
    /// <summary>
    /// The two members are separate bits, 1 and 2, and no member is named for 0.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0011 {
        
        ELLEMEX_LAST_ERRORS_FLAG_ALL = 1,
        
        ELLEMEX_LAST_ERRORS_FLAG_REPORT = 2,
    }
    
    /// <summary>
    /// Members are the distinct bits 1, 2 and 4, so ORing all three gives 7, which prints as "7"
    /// because the enum has no FlagsAttribute.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0012 {
        
        NETS_FILESYSTEM_OVERHEAD = 1,
        
        NETS_DATA = 2,
        
        NETS_EXACT_SIZE = 4,
    }
    
    /// <summary>
    /// 0 is the default outcome, while 1 and 2 name cancel and failure.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0013 {
        
        NBAOF_DEFAULT = 0,
        
        NBAOF_CANCELED = 1,
        
        NBAOF_FAILED = 2,
    }
    
    /// <summary>
    /// Port kinds are numbered 0 to 2, so a default-initialized value reads as the serial port.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0014 {
        
        NCT_PORT_SERIAL = 0,
        
        NCT_PORT_PARALLEL = 1,
        
        NCT_PORT_USB = 2,
    }
    
    /// <summary>
    /// 0 is the success value; 1 and 2 are the two failure results.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0015 {
        
        NEROAPI_ROBO_OK = 0,
        
        NEROAPI_ROBO_NOTFOUND = 1,
        
        NEROAPI_ROBO_NOTSUPPORTED = 2,
    }
    
    /// <summary>
    /// The two members are 0 and 1, so a default-initialized value reads as
    /// ELLEMEX_ROBO_FLAG_CLEANUP.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0016 {
        
        ELLEMEX_ROBO_FLAG_CLEANUP = 0,
        
        ELLEMEX_ROBO_INSERTCD_RETRIES = 1,
    }
    
    /// <summary>
    /// Five positions numbered 0 to 4, with RMN_INPUT at 0.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0017 {
        
        RMN_INPUT = 0,
        
        RMN_RECORDER = 1,
        
        RMN_OUTPUT = 2,
        
        RMN_PRINTER = 3,
        
        RMN_WASTEBIN = 4,
    }
    
    /// <summary>
    /// Message kinds are numbered 0 to 3, with RUMT_ERROR as the default value.
    /// </summary>
    public enum __MIDL___MIDL_itf_Ellemex_0000_0018 {
        
        RUMT_ERROR = 0,
        
        RUMT_WARNING = 1,
        
        RUMT_QUESTION = 2,
        
        RUMT_HINT = 3,
    }
}
