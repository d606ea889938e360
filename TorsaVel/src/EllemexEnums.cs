namespace TorsaVel
{
    // Enums the library uses but nothing in it spells out: no member names or values are known,
    // so they are declared empty. Callers pass values by cast, e.g. (ELLEMEX_RESPONSE)1.
    public enum ELLEMEX_ACCESSTYPE { }
    public enum ELLEMEX_AUDIO_PROBLEMS { }
    public enum ELLEMEX_BURN_ERROR { }
    public enum ELLEMEX_BURN_FLAGS { }
    public enum ELLEMEX_BURN_OPTIONS { }
    public enum ELLEMEX_CAPABILITIES { }
    public enum ELLEMEX_CDINFO_FLAGS { }
    public enum ELLEMEX_DEVICE_OPTION { }
    public enum ELLEMEX_DRIVE_ERROR { }
    public enum ELLEMEX_DRIVECHANGE_RESULT { }
    public enum ELLEMEX_DRIVESTATUS_RESULT { }
    public enum ELLEMEX_DRIVESTATUS_TYPE { }
    public enum ELLEMEX_ENTRY_ERROR { }
    public enum ELLEMEX_ERASE_MODE { }
    public enum ELLEMEX_IMPORT_DATA_TRACK_RESULT { }
    public enum ELLEMEX_IMPORT_ISO_TRACK_FLAGS { }
    public enum ELLEMEX_MAJOR_PHASE { }
    public enum ELLEMEX_MEDIA_TYPE { }
    public enum ELLEMEX_RESPONSE { }
    public enum ELLEMEX_SCSI_DEVTYPE { }
    public enum ELLEMEX_TEXT_TYPE { }
    public enum ELLEMEX_TRACK_TYPE { }
    public enum ELLEMEX_WAITCD_TYPE { }

    // Type-library aliases (used through ComAliasName). Each repeats the values of the
    // __MIDL___MIDL_itf_Ellemex_0000_00NN enum named beside it, as ImageAccessMode (0005),
    // NEROAPI_ROBO_ERROR (0015), ROBOMOVENODE (0017) and ROBOUSERMESSAGETYPE (0018) already do.

    /// <summary>Alias of __MIDL___MIDL_itf_Ellemex_0000_0004.</summary>
    public enum AccessMode
    {
        eNoWriting = 0,
        ePacketWriting = 1,
        eManagedMRW = 2,
        eRawMRW = 4,
        eIllegalAccessMode = -1,
    }

    /// <summary>Alias of __MIDL___MIDL_itf_Ellemex_0000_0009.</summary>
    public enum ELLEMEX_VIDEO_RESOLUTION
    {
        ELLEMEX_VIDEO_RESOLUTION_PAL = 0,
        ELLEMEX_VIDEO_RESOLUTION_NTSC = 1,
    }

    /// <summary>Alias of __MIDL___MIDL_itf_Ellemex_0000_0010.</summary>
    public enum ELLEMEX_WAIT_FOR_DISC_FLAGS
    {
        ELLEMEX_REQUIRE_EMPTY_DISC = 1,
    }

    /// <summary>Alias of __MIDL___MIDL_itf_Ellemex_0000_0011.</summary>
    public enum ELLEMEX_LAST_ERRORS_FLAGS
    {
        ELLEMEX_LAST_ERRORS_FLAG_ALL = 1,
        ELLEMEX_LAST_ERRORS_FLAG_REPORT = 2,
    }

    /// <summary>Alias of __MIDL___MIDL_itf_Ellemex_0000_0012.</summary>
    public enum ELLEMEX_ESTIMATE_FLAGS
    {
        NETS_FILESYSTEM_OVERHEAD = 1,
        NETS_DATA = 2,
        NETS_EXACT_SIZE = 4,
    }

    /// <summary>Alias of __MIDL___MIDL_itf_Ellemex_0000_0013.</summary>
    public enum ELLEMEX_BAO_FLAGS
    {
        NBAOF_DEFAULT = 0,
        NBAOF_CANCELED = 1,
        NBAOF_FAILED = 2,
    }

    /// <summary>Alias of __MIDL___MIDL_itf_Ellemex_0000_0014.</summary>
    public enum ELLEMEX_COMMNODE_TYPE
    {
        NCT_PORT_SERIAL = 0,
        NCT_PORT_PARALLEL = 1,
        NCT_PORT_USB = 2,
    }

    /// <summary>Alias of __MIDL___MIDL_itf_Ellemex_0000_0016.</summary>
    public enum ELLEMEX_ROBO_FLAG
    {
        ELLEMEX_ROBO_FLAG_CLEANUP = 0,
        ELLEMEX_ROBO_INSERTCD_RETRIES = 1,
    }
}
