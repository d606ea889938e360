/*
 * Passes callbacks that arrive through the _IEllemexEvents interface on to .NET delegates stored
 * in public fields. Code outside the class fills in the fields it cares about. Each interface
 * method then checks its one field and calls it with the same arguments. Ref and out parameters
 * are the only way an answer gets back, so when several handlers are combined, the order they run
 * in decides the final value. ClassInterface(None) means COM sees the type only through the
 * interfaces it implements, here _IEllemexEvents, and FHidden marks the type hidden in the type
 * library.
 */
namespace TorsaVel
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Security.Permissions;

    /// <summary>
    /// Sink object the engine calls through the _IEllemexEvents interface; each method forwards to the
    /// matching public delegate field and does nothing when that field is null, so an unhandled
    /// notification leaves every ref argument as the engine passed it.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _IEllemexEvents_SinkHelper : _IEllemexEvents
    {
        /// <summary>
        /// Each delegate is a public field rather than an event. Assigning with = replaces any
        /// handlers already stored, while += combines them into a multicast delegate that runs each
        /// handler in turn.
        /// </summary>
        public _IEllemexEvents_OnAutoInsertEventHandler m_OnAutoInsertDelegate;
        public _IEllemexEvents_OnDisconnectRestartEventHandler m_OnDisconnectRestartDelegate;
        public _IEllemexEvents_OnDisconnectEventHandler m_OnDisconnectDelegate;
        public _IEllemexEvents_OnAutoInsertRestartEventHandler m_OnAutoInsertRestartDelegate;
        public _IEllemexEvents_OnRestartEventHandler m_OnRestartDelegate;
        public _IEllemexEvents_OnSettingsRestartEventHandler m_OnSettingsRestartDelegate;
        public _IEllemexEvents_OnOverburnEventHandler m_OnOverburnDelegate;
        public _IEllemexEvents_OnCopyQualityLossEventHandler m_OnCopyQualityLossDelegate;
        public _IEllemexEvents_OnCopyFullRiskEventHandler m_OnCopyFullRiskDelegate;
        public _IEllemexEvents_OnNoTrackFoundEventHandler m_OnNoTrackFoundDelegate;
        public _IEllemexEvents_OnMegaFatalEventHandler m_OnMegaFatalDelegate;
        public _IEllemexEvents_OnWaitCDEventHandler m_OnWaitCDDelegate;
        public _IEllemexEvents_OnWaitCDReminderEventHandler m_OnWaitCDReminderDelegate;
        public _IEllemexEvents_OnWaitCDDoneEventHandler m_OnWaitCDDoneDelegate;
        public _IEllemexEvents_OnAudioProblemsEventHandler m_OnAudioProblemsDelegate;
        public _IEllemexEvents_OnFileSelImageEventHandler m_OnFileSelImageDelegate;
        public _IEllemexEvents_OnNonEmptyCDRWEventHandler m_OnNonEmptyCDRWDelegate;
        public _IEllemexEvents_OnWaitCDMediaInfoEventHandler m_OnWaitCDMediaInfoDelegate;
        public _IEllemexEvents_OnDriveStatusChangedEventHandler m_OnDriveStatusChangedDelegate;
        public _IEllemexEvents_OnOverburn2EventHandler m_OnOverburn2Delegate;
        public _IEllemexEvents_OnDlgMessageBoxEventHandler m_OnDlgMessageBoxDelegate;
        public _IEllemexEvents_OnTempSpaceEventHandler m_OnTempSpaceDelegate;
        public _IEllemexEvents_OnRoboMoveCDEventHandler m_OnRoboMoveCDDelegate;
        public _IEllemexEvents_OnRoboMoveCDDoneEventHandler m_OnRoboMoveCDDoneDelegate;
        public _IEllemexEvents_OnRoboMoveUserMessageEventHandler m_OnRoboMoveUserMessageDelegate;
        /// <summary>
        /// The constructor sets this to zero, and no other member of this class reads or writes it,
        /// so any other value is set by code outside the class.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// For every ELLEMEX_RESPONSE notification, the handler's answer goes back to the engine only
        /// through the ref argument; with no handler the engine's own initial value is what it
        /// receives.
        /// </summary>
        public void OnAutoInsert(ref ELLEMEX_RESPONSE Response)
        {
            // With a multicast delegate, every handler receives the same ref variable, so each one
            // sees what the handler before it wrote. If one handler sets Response to A and the
            // next sets it to B, the caller gets B.
            if (this.m_OnAutoInsertDelegate != null)
            {
                this.m_OnAutoInsertDelegate(ref Response);
            }
        }
        public void OnDisconnectRestart(ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnDisconnectRestartDelegate != null)
            {
                this.m_OnDisconnectRestartDelegate(ref Response);
            }
        }
        public void OnDisconnect(ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnDisconnectDelegate != null)
            {
                this.m_OnDisconnectDelegate(ref Response);
            }
        }
        /// <summary>
        /// Parameterless notifications like this one send nothing back to the caller, so a handler
        /// can only react to them, not answer them.
        /// </summary>
        public void OnAutoInsertRestart()
        {
            if (this.m_OnAutoInsertRestartDelegate != null)
            {
                this.m_OnAutoInsertRestartDelegate();
            }
        }
        public void OnRestart()
        {
            if (this.m_OnRestartDelegate != null)
            {
                this.m_OnRestartDelegate();
            }
        }
        public void OnSettingsRestart(ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnSettingsRestartDelegate != null)
            {
                this.m_OnSettingsRestartDelegate(ref Response);
            }
        }
        public void OnOverburn(ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnOverburnDelegate != null)
            {
                this.m_OnOverburnDelegate(ref Response);
            }
        }
        public void OnCopyQualityLoss(ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnCopyQualityLossDelegate != null)
            {
                this.m_OnCopyQualityLossDelegate(ref Response);
            }
        }
        public void OnCopyFullRisk(ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnCopyFullRiskDelegate != null)
            {
                this.m_OnCopyFullRiskDelegate(ref Response);
            }
        }
        public void OnNoTrackFound()
        {
            if (this.m_OnNoTrackFoundDelegate != null)
            {
                this.m_OnNoTrackFoundDelegate();
            }
        }
        public void OnMegaFatal()
        {
            if (this.m_OnMegaFatalDelegate != null)
            {
                this.m_OnMegaFatalDelegate();
            }
        }
        /// <summary>
        /// Both arguments are ref, so a handler may change the wait type as well as replace the
        /// localized text. The caller reads back both values as they stand after the last handler.
        /// </summary>
        public void OnWaitCD(ref ELLEMEX_WAITCD_TYPE WaitCD, ref string WaitCDLocalizedText)
        {
            if (this.m_OnWaitCDDelegate != null)
            {
                this.m_OnWaitCDDelegate(ref WaitCD, ref WaitCDLocalizedText);
            }
        }
        public void OnWaitCDReminder()
        {
            if (this.m_OnWaitCDReminderDelegate != null)
            {
                this.m_OnWaitCDReminderDelegate();
            }
        }
        public void OnWaitCDDone()
        {
            if (this.m_OnWaitCDDoneDelegate != null)
            {
                this.m_OnWaitCDDoneDelegate();
            }
        }
        /// <summary>
        /// The problem description and the response both travel by ref. A handler can alter either
        /// one, and the caller receives both as the last handler left them.
        /// </summary>
        public void OnAudioProblems(ref ELLEMEX_AUDIO_PROBLEMS AudioProblems, ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnAudioProblemsDelegate != null)
            {
                this.m_OnAudioProblemsDelegate(ref AudioProblems, ref Response);
            }
        }
        /// <summary>
        /// A handler answers by assigning a new string to Filename. If it leaves the argument
        /// alone, the caller's original string comes back unchanged.
        /// </summary>
        public void OnFileSelImage(ref string Filename)
        {
            if (this.m_OnFileSelImageDelegate != null)
            {
                this.m_OnFileSelImageDelegate(ref Filename);
            }
        }
        public void OnNonEmptyCDRW(ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnNonEmptyCDRWDelegate != null)
            {
                this.m_OnNonEmptyCDRWDelegate(ref Response);
            }
        }
        /// <summary>
        /// All four arguments are ref. A handler that only inspects the detected and requested
        /// media hands them back exactly as they were passed.
        /// </summary>
        public void OnWaitCDMediaInfo(ref ELLEMEX_MEDIA_TYPE LastDetectedMedia, ref string LastDetectedMediaName, ref ELLEMEX_MEDIA_TYPE RequestedMedia, ref string RequestedMediaName)
        {
            if (this.m_OnWaitCDMediaInfoDelegate != null)
            {
                this.m_OnWaitCDMediaInfoDelegate(ref LastDetectedMedia, ref LastDetectedMediaName, ref RequestedMedia, ref RequestedMediaName);
            }
        }
        /// <summary>
        /// These arguments go by value, so nothing a handler does to hostID, targetID or
        /// driveStatus reaches the caller.
        /// </summary>
        public void OnDriveStatusChanged(int hostID, int targetID, ELLEMEX_DRIVECHANGE_RESULT driveStatus)
        {
            if (this.m_OnDriveStatusChangedDelegate != null)
            {
                this.m_OnDriveStatusChangedDelegate(hostID, targetID, driveStatus);
            }
        }
        /// <summary>
        /// pOverburnInfo is passed on as received. Response is the only ref channel back to the
        /// caller.
        /// </summary>
        public void OnOverburn2(EllemexOverburnInfo pOverburnInfo, ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnOverburn2Delegate != null)
            {
                this.m_OnOverburn2Delegate(pOverburnInfo, ref Response);
            }
        }
        public void OnDlgMessageBox(EllemexDlgMessageBox pDlgMessageBox, ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnDlgMessageBoxDelegate != null)
            {
                this.m_OnDlgMessageBoxDelegate(pDlgMessageBox, ref Response);
            }
        }
        /// <summary>
        /// The delegate's parameter is out, so every handler in a combined delegate must assign it.
        /// With several handlers, the caller gets the string from whichever handler ran last, even
        /// if an earlier one chose a different directory.
        /// </summary>
        public void OnTempSpace(string bstrCurrentDir, IInt64 pi64FreeSpace, IInt64 pi64SpaceNeeded, ref string pbstrNewTempDir)
        {
            if (this.m_OnTempSpaceDelegate != null)
            {
                // The out parameter of the delegate is bound directly to the ref parameter
                // pbstrNewTempDir, so whatever the handler assigns replaces the engine's string.
                this.m_OnTempSpaceDelegate(bstrCurrentDir, pi64FreeSpace, pi64SpaceNeeded, out pbstrNewTempDir);
            }
        }
        /// <summary>
        /// The id and both nodes go by value, so this is a notification with no way to answer.
        /// </summary>
        public void OnRoboMoveCD(int id, ROBOMOVENODE rmnSource, ROBOMOVENODE rmnDestination)
        {
            if (this.m_OnRoboMoveCDDelegate != null)
            {
                this.m_OnRoboMoveCDDelegate(id, rmnSource, rmnDestination);
            }
        }
        /// <summary>
        /// Only the id is passed on. Matching it to an earlier OnRoboMoveCD call is left to the
        /// handler.
        /// </summary>
        public void OnRoboMoveCDDone(int id)
        {
            if (this.m_OnRoboMoveCDDoneDelegate != null)
            {
                this.m_OnRoboMoveCDDoneDelegate(id);
            }
        }
        /// <summary>
        /// The message type and text are input only. Response is the single value a handler can
        /// hand back to the caller.
        /// </summary>
        public void OnRoboMoveUserMessage(ROBOUSERMESSAGETYPE messageType, string bstrMessage, ref ELLEMEX_RESPONSE Response)
        {
            if (this.m_OnRoboMoveUserMessageDelegate != null)
            {
                this.m_OnRoboMoveUserMessageDelegate(messageType, bstrMessage, ref Response);
            }
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="_IEllemexEvents_SinkHelper"/> class.
        /// </summary>
        internal _IEllemexEvents_SinkHelper()
        {
            // Every field starts cleared, so a new sink forwards nothing until some caller assigns
            // a delegate. The constructor is internal, so only code in this assembly can create a
            // sink, although any code can then set its public fields.
            this.m_dwCookie = 0;
            this.m_OnAutoInsertDelegate = null;
            this.m_OnDisconnectRestartDelegate = null;
            this.m_OnDisconnectDelegate = null;
            this.m_OnAutoInsertRestartDelegate = null;
            this.m_OnRestartDelegate = null;
            this.m_OnSettingsRestartDelegate = null;
            this.m_OnOverburnDelegate = null;
            this.m_OnCopyQualityLossDelegate = null;
            this.m_OnCopyFullRiskDelegate = null;
            this.m_OnNoTrackFoundDelegate = null;
            this.m_OnMegaFatalDelegate = null;
            this.m_OnWaitCDDelegate = null;
            this.m_OnWaitCDReminderDelegate = null;
            this.m_OnWaitCDDoneDelegate = null;
            this.m_OnAudioProblemsDelegate = null;
            this.m_OnFileSelImageDelegate = null;
            this.m_OnNonEmptyCDRWDelegate = null;
            this.m_OnWaitCDMediaInfoDelegate = null;
            this.m_OnDriveStatusChangedDelegate = null;
            this.m_OnOverburn2Delegate = null;
            this.m_OnDlgMessageBoxDelegate = null;
            this.m_OnTempSpaceDelegate = null;
            this.m_OnRoboMoveCDDelegate = null;
            this.m_OnRoboMoveCDDoneDelegate = null;
            this.m_OnRoboMoveUserMessageDelegate = null;
        }
    }
}
