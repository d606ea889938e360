namespace TorsaVel
{
    using System.Runtime.InteropServices;

    // The four _IEllemexEvents handler delegates the sink helper uses that
    // EllemexEventsAndMidlEnums.cs lacks. Their shapes follow the _IEllemexEvents methods and the
    // calls in _IEllemexEvents_SinkHelper.

    [ComVisible(false)]
    public delegate void _IEllemexEvents_OnWaitCDEventHandler([In] [Out] ref ELLEMEX_WAITCD_TYPE WaitCD, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string WaitCDLocalizedText);

    [ComVisible(false)]
    public delegate void _IEllemexEvents_OnFileSelImageEventHandler([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string Filename);

    [ComVisible(false)]
    public delegate void _IEllemexEvents_OnWaitCDMediaInfoEventHandler([In] [Out] ref ELLEMEX_MEDIA_TYPE LastDetectedMedia, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string LastDetectedMediaName, [In] [Out] ref ELLEMEX_MEDIA_TYPE RequestedMedia, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string RequestedMediaName);

    /// <summary>
    /// The last argument is out here although _IEllemexEvents passes it by ref; see
    /// _IEllemexEvents_SinkHelper.OnTempSpace.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IEllemexEvents_OnTempSpaceEventHandler([In] [MarshalAs(UnmanagedType.BStr)] string bstrCurrentDir, [In] [MarshalAs(UnmanagedType.Interface)] IInt64 pi64FreeSpace, [In] [MarshalAs(UnmanagedType.Interface)] IInt64 pi64SpaceNeeded, [MarshalAs(UnmanagedType.BStr)] out string pbstrNewTempDir);

    /// <summary>
    /// Event view of _IEllemexEvents named on EllemexClass and Ellemex. EllemexClass implements
    /// no events of it, so it declares none.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IEllemexEvents_Event
    {
    }
}
