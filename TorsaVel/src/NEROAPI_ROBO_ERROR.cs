namespace TorsaVel {
    /// <summary>
    /// Result codes returned by robot driver queries. Zero means success.
    /// </summary>
    public enum NEROAPI_ROBO_ERROR {

        /// <remarks>&lt;para&gt;Success&lt;/para&gt;</remarks>
        NEROAPI_ROBO_OK = 0,

        /// <remarks>&lt;para&gt;No driver found with the specified number of the queried name&lt;/para&gt;</remarks>
        NEROAPI_ROBO_NOTFOUND = 1,

        /// <remarks>&lt;para&gt;The driver does not support the requested feature&lt;/para&gt;</remarks>
        NEROAPI_ROBO_NOTSUPPORTED = 2,
    }
}
