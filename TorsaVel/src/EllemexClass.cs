#pragma warning disable 1591

namespace TorsaVel
{
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Runtime-callable wrapper for the engine's COM coclass. ComImport means no managed body
    /// exists: `new EllemexClass()` creates the COM object registered under this GUID, so that GUID
    /// must match the registration on the machine. ClassInterfaceType.None means callers reach
    /// members only through the listed interfaces. The source-interface string is a null-separated
    /// list ended by a double null; it lets the runtime wire `_IEllemexEvents_Event` handlers to the
    /// object's connection point.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("F3FBC8E5-93A3-11D4-8217-A85459000000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("TorsaVel._IEllemexEvents\0\0")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class EllemexClass : IEllemex5, Ellemex, _IEllemexEvents_Event, IEllemex4, IEllemex3, IEllemex2, IEllemex {

		/// <summary>
		/// Every extern member here is InternalCall. The runtime routes the call to the COM object,
		/// so these declarations must keep the exact parameter order, types and marshaling of the
		/// type library. A mismatch corrupts the call instead of failing at compile time.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern EllemexDrives GetDrives([System.Runtime.InteropServices.InAttribute()] ELLEMEX_MEDIA_TYPE lVal);
        /// <summary>
        /// The four shorts are In/Out by reference: the caller's values are sent and then
        /// overwritten with the version parts. Callers must pass variables, not constants, and read
        /// all four after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern void APIVersion([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajlo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminlo);
        /// <summary>
        /// ClearErrors takes no arguments and returns nothing, so a caller learns of a failure only
        /// through the exception the runtime raises from a failing HRESULT. DispId 11 keeps
        /// late-bound IDispatch callers on this slot, so renumbering it would send those calls to a
        /// different member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern void ClearErrors();
        /// <summary>
        /// Abort carries no arguments and is dispatched on the same COM object as every other call
        /// on this instance, so it acts on that object and not on any managed state. DispId 12 ties
        /// it to its dispatch slot for late-bound callers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern void Abort();
        /// <summary>
        /// The image path is marshaled as an In BSTR, so the managed string is copied into a newly
        /// allocated unmanaged string for the call, and a null string goes out as a null BSTR. The
        /// result comes back as an interface pointer that the runtime wraps as IEllemexCDInfo.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IEllemexCDInfo GetDiscImageInfo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrImageFilename);
        /// <summary>
        /// Passing true turns drive change notifications on and false turns them off. The same slot
        /// also appears in the IEllemex2, IEllemex3 and IEllemex4 blocks, and every one of those
        /// calls lands on the single COM object this wrapper holds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern void EnableDriveChangeCallback([System.Runtime.InteropServices.InAttribute()] bool bEnable);
        /// <summary>
        /// The access mode keeps its type-library alias through ComAliasName, so the enum values
        /// must stay in step with the library's definition.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IEllemexFileSystemBlockWriter CreateBlockAccessFromImage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ImageAccessMode")] ImageAccessMode ImageAccessMode);
        /// <summary>
        /// iNum and Flags are passed straight through as an int and an enum. No range check is made
        /// on the managed side, so any validation happens in the engine.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string LastErrors([System.Runtime.InteropServices.InAttribute()] int iNum, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ELLEMEX_LAST_ERRORS_FLAGS")] ELLEMEX_LAST_ERRORS_FLAGS Flags);
        /// <summary>
        /// GetRoboDrivers is public only and has no counterpart in the IEllemex4, IEllemex3,
        /// IEllemex2 or IEllemex blocks below, so code holding one of those older interface
        /// references cannot call it. It takes no input and returns an interface pointer wrapped as
        /// IEllemexRoboDrivers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IEllemexRoboDrivers GetRoboDrivers();
        /// <summary>
        /// From here on, each older interface (IEllemex4 down to IEllemex) gets its own explicit
        /// implementation even though the members share names with the public ones. C# requires
        /// every member of every implemented interface to be bound. Each call then goes through
        /// that interface's own vtable, so removing a block breaks compilation for the whole class.
        /// </summary>
        extern string IEllemex4.LanguageFile {
            // The getter's BSTR return is turned into a managed string by the marshaler and then
            // freed. The class has no field, so each read is a fresh call into the engine for its
            // current value.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter sends the string In only as a BSTR and gets nothing back. Whether the
            // engine accepted the file can only be seen by reading it back or by an exception from
            // a failing HRESULT.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// EnableOverburn and OverburnSize are separate members, so turning one on does not set the
        /// other. Callers that want overburn need to set both.
        /// </summary>
        extern bool IEllemex4.EnableOverburn {
            // The wrapper stores nothing, so every read of EnableOverburn is a call into the
            // engine and returns the object's current flag.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The value is marked In only, so it is sent and never written back. No managed code
            // ties this flag to OverburnSize or checks it against that value.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// OverburnSize is an int with both get and set. No unit or range is stated here, and the
        /// managed side forwards any value, including zero or a negative number, unchanged.
        /// </summary>
        extern int IEllemex4.OverburnSize {
            // Each read is a separate COM call returning the engine's current int.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The int goes In only; a caller that needs to confirm what the engine kept has to
            // read it back through the getter.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// LastError and ErrorLog are get-only; they can only be read and cleared through
        /// ClearErrors, never written.
        /// </summary>
        extern string IEllemex4.LastError {
            // The error text arrives as a BSTR converted to a managed string. A null BSTR from the
            // engine becomes a null string, so callers should allow for null as well as empty
            // text.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// Each read of ErrorLog is its own COM call, so reading LastError and then ErrorLog takes
        /// two round trips and does not give one snapshot.
        /// </summary>
        extern string IEllemex4.ErrorLog {
            // Uses the same BSTR return marshaling as LastError, so a null from the engine
            // surfaces as a null string.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// This has the same signature as the public GetDrives but no DispId. It binds the
        /// IEllemex4 vtable slot, so a caller typed as IEllemex4 reaches the object through that
        /// interface and not through late binding. The media type is passed In by value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern EllemexDrives IEllemex4.GetDrives([System.Runtime.InteropServices.InAttribute()] ELLEMEX_MEDIA_TYPE lVal);
        /// <summary>
        /// Indexer keyed by media type returning a string. In COM terms it is a parameterized
        /// property getter, and it has no setter on any interface version.
        /// </summary>
        extern string IEllemex4.this[[System.Runtime.InteropServices.InAttribute()] ELLEMEX_MEDIA_TYPE lVal] {
            // Each index read is one COM call with the media type as its argument, and it produces
            // a new managed string from the returned BSTR.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// Write-only property: the interface exposes no getter, so the value written cannot be
        /// read back through this wrapper.
        /// </summary>
        extern int IEllemex4.WriteBufferSize {
            // The int is sent In only, and nothing on the managed side clamps it, so zero,
            // negative or very large sizes reach the engine exactly as given.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// Write-only like WriteBufferSize. LanguageFile is readable, but the runtime language file
        /// can only be set.
        /// </summary>
        extern string IEllemex4.RuntimeLanguageFile {
            // The path goes out as a BSTR; a null string is passed as a null BSTR and not as an
            // empty one.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Same In/Out contract as the public APIVersion, reached through the IEllemex4 vtable slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex4.APIVersion([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajlo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminlo);
        /// <summary>
        /// This is the explicit slot for ClearErrors. It has no DispId and is reached only through
        /// a reference typed as IEllemex4.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex4.ClearErrors();
        /// <summary>
        /// This behaves as the public Abort but dispatches through IEllemex4's vtable, and both
        /// reach the one COM object the wrapper holds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex4.Abort();
        /// <summary>
        /// The IEllemex4 slot for GetDiscImageInfo keeps the same marshaling as the public one: the
        /// path as an In BSTR and the result as an interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern IEllemexCDInfo IEllemex4.GetDiscImageInfo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrImageFilename);
        /// <summary>
        /// LastDriveError is exposed from IEllemex2 onward but has no public member on the class, so
        /// it can only be reached through a cast to one of those interfaces.
        /// </summary>
        extern ELLEMEX_DRIVE_ERROR IEllemex4.LastDriveError {
            // The enum has no MarshalAs, so the engine's value arrives as the enum's underlying
            // integer. A value with no named member still comes through as a plain number, so
            // switch statements on it need a default case.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        /// <summary>
        /// Toggles drive change notifications. They arrive through the event source interface named
        /// on the class, so a handler must be attached to see them.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex4.EnableDriveChangeCallback([System.Runtime.InteropServices.InAttribute()] bool bEnable);
        /// <summary>
        /// Takes the image file name as a BSTR and the access mode as an enum carrying its
        /// type-library alias. The writer comes back as an interface pointer in its own
        /// runtime-callable wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern IEllemexFileSystemBlockWriter IEllemex4.CreateBlockAccessFromImage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ImageAccessMode")] ImageAccessMode ImageAccessMode);
        /// <summary>
        /// iNum is a 32-bit int, so the managed side cannot pass a count beyond int.MaxValue. Flags
        /// travels as its enum value under the alias named in ComAliasName.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string IEllemex4.LastErrors([System.Runtime.InteropServices.InAttribute()] int iNum, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ELLEMEX_LAST_ERRORS_FLAGS")] ELLEMEX_LAST_ERRORS_FLAGS Flags);
        /// <summary>
        /// DVDOverburnSize appears only on IEllemex4 among the explicit blocks and is write-only. Code
        /// holding an IEllemex3 or older reference cannot reach it.
        /// </summary>
        extern int IEllemex4.DVDOverburnSize {
            // The int goes In only and is forwarded unchecked. Unlike OverburnSize, there is no
            // getter to confirm the value the engine took.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// IEllemex3 block: the same member set as IEllemex4, without DVDOverburnSize.
        /// </summary>
        extern string IEllemex3.LanguageFile {
            // Uses the same BSTR return marshaling as the IEllemex4 getter; through an IEllemex3
            // reference the call goes through that interface's own slot.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter sends an In BSTR; null becomes a null BSTR.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// This is the same bool property as in IEllemex4, bound here so that IEllemex3 callers can
        /// reach it.
        /// </summary>
        extern bool IEllemex3.EnableOverburn {
            // Each read is a call into the engine; nothing is cached.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The value is sent In only, with no managed check.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// The same unchecked int as in IEllemex4, reached through IEllemex3's slot.
        /// </summary>
        extern int IEllemex3.OverburnSize {
            // Returns the engine's current int on every read.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Forwards any int, including zero or a negative one.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// Read-only on every interface version in this class; a null BSTR from the engine becomes
        /// a null string.
        /// </summary>
        extern string IEllemex3.LastError {
            // The returned BSTR is converted to a managed string and freed by the marshaler.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// This is a separate COM call from LastError, so the two reads are not one snapshot.
        /// </summary>
        extern string IEllemex3.ErrorLog {
            // Uses the same BSTR return marshaling as the other error-text getters.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// The media type enum is passed In by value, and the drive collection returns as an
        /// interface pointer wrapped as EllemexDrives.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern EllemexDrives IEllemex3.GetDrives([System.Runtime.InteropServices.InAttribute()] ELLEMEX_MEDIA_TYPE lVal);
        /// <summary>
        /// This is the same parameterized getter as IEllemex4's indexer. A C# caller uses it by
        /// casting first, as in ((IEllemex3)obj)[type].
        /// </summary>
        extern string IEllemex3.this[[System.Runtime.InteropServices.InAttribute()] ELLEMEX_MEDIA_TYPE lVal] {
            // Each index read is its own COM call returning a fresh string.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// The setter is write-only here as well, so the value cannot be read back through
        /// IEllemex3.
        /// </summary>
        extern int IEllemex3.WriteBufferSize {
            // The int goes In only, with no managed range check.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// Write-only here too, so no interface in this class reads the runtime language file back.
        /// </summary>
        extern string IEllemex3.RuntimeLanguageFile {
            // The string is marshaled as an In BSTR.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// This has the same four In/Out shorts. Because all are passed by ref, each must be a
        /// separate assignable variable, and each is overwritten on return.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex3.APIVersion([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajlo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminlo);
        /// <summary>
        /// ClearErrors through IEllemex3's slot, with no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex3.ClearErrors();
        /// <summary>
        /// Abort through IEllemex3's slot; it acts on the same COM object as every other binding.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex3.Abort();
        /// <summary>
        /// GetDiscImageInfo with the path as an In BSTR and the result as an interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern IEllemexCDInfo IEllemex3.GetDiscImageInfo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrImageFilename);
        /// <summary>
        /// Returns the drive error enum; a value with no named member still arrives as its number.
        /// </summary>
        extern ELLEMEX_DRIVE_ERROR IEllemex3.LastDriveError {
            // Each read is a call into the engine.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        /// <summary>
        /// The bool toggle, reached through IEllemex3's slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex3.EnableDriveChangeCallback([System.Runtime.InteropServices.InAttribute()] bool bEnable);
        /// <summary>
        /// Keeps the ComAliasName on the access mode so the enum maps to the library's alias.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern IEllemexFileSystemBlockWriter IEllemex3.CreateBlockAccessFromImage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ImageAccessMode")] ImageAccessMode ImageAccessMode);
        /// <summary>
        /// This takes the same int and enum arguments as in IEllemex4, and IEllemex3 is the oldest
        /// interface in this class that carries LastErrors.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string IEllemex3.LastErrors([System.Runtime.InteropServices.InAttribute()] int iNum, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ELLEMEX_LAST_ERRORS_FLAGS")] ELLEMEX_LAST_ERRORS_FLAGS Flags);
        /// <summary>
        /// IEllemex2 block: the same as IEllemex3 except LastErrors, which is absent here. Callers on
        /// this version get error text only through LastError and ErrorLog.
        /// </summary>
        extern string IEllemex2.LanguageFile {
            // Uses the same BSTR getter as the newer blocks, bound to IEllemex2.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter sends an In BSTR and returns nothing.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// This is the same bool property as in the newer blocks, through IEllemex2.
        /// </summary>
        extern bool IEllemex2.EnableOverburn {
            // Reads the engine's current flag.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Sends the flag In only.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// The same unchecked int property, through IEllemex2.
        /// </summary>
        extern int IEllemex2.OverburnSize {
            // Each read is a COM call.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Forwards any int unchanged.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// There is no setter for this on any interface version in this class; the text is only
        /// read.
        /// </summary>
        extern string IEllemex2.LastError {
            // A null BSTR from the engine becomes a null string.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// Read-only, and fetched by its own COM call.
        /// </summary>
        extern string IEllemex2.ErrorLog {
            // The BSTR return is converted to a managed string.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// The media type is passed In by value and the drives come back wrapped as EllemexDrives.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern EllemexDrives IEllemex2.GetDrives([System.Runtime.InteropServices.InAttribute()] ELLEMEX_MEDIA_TYPE lVal);
        /// <summary>
        /// The indexer is get-only, keyed by media type.
        /// </summary>
        extern string IEllemex2.this[[System.Runtime.InteropServices.InAttribute()] ELLEMEX_MEDIA_TYPE lVal] {
            // Each read returns a new string from the engine.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// Write-only, with the int sent unchecked.
        /// </summary>
        extern int IEllemex2.WriteBufferSize {
            // The value is sent In only.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// Write-only, with the path as a BSTR.
        /// </summary>
        extern string IEllemex2.RuntimeLanguageFile {
            // A null string is passed as a null BSTR.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// The four shorts are sent and then overwritten with the version parts, through
        /// IEllemex2's slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex2.APIVersion([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajlo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminlo);
        /// <summary>
        /// ClearErrors through IEllemex2.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex2.ClearErrors();
        /// <summary>
        /// Abort through IEllemex2.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex2.Abort();
        /// <summary>
        /// IEllemex2 is the oldest interface in this class that carries GetDiscImageInfo.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern IEllemexCDInfo IEllemex2.GetDiscImageInfo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrImageFilename);
        /// <summary>
        /// This is the lowest interface version in this class with a LastDriveError getter.
        /// </summary>
        extern ELLEMEX_DRIVE_ERROR IEllemex2.LastDriveError {
            // The enum value arrives as its underlying integer.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        /// <summary>
        /// IEllemex2 is the oldest interface here with the drive change toggle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex2.EnableDriveChangeCallback([System.Runtime.InteropServices.InAttribute()] bool bEnable);
        /// <summary>
        /// This is the last member of the IEllemex2 block, and the access mode keeps its
        /// ComAliasName as in the newer blocks.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern IEllemexFileSystemBlockWriter IEllemex2.CreateBlockAccessFromImage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TorsaVel.ImageAccessMode")] ImageAccessMode ImageAccessMode);
        /// <summary>
        /// IEllemex block: the oldest set. It has no LastDriveError, EnableDriveChangeCallback,
        /// GetDiscImageInfo, CreateBlockAccessFromImage or LastErrors, so features needing those
        /// need a newer interface cast.
        /// </summary>
        extern string IEllemex.LanguageFile {
            // The oldest interface still has the readable LanguageFile, with the same BSTR return
            // marshaling.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter sends an In BSTR.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// The overburn flag is present from the oldest interface onward.
        /// </summary>
        extern bool IEllemex.EnableOverburn {
            // Each read is a call into the engine.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The flag is sent In only.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// The overburn size is present from the oldest interface onward and forwarded unchecked.
        /// </summary>
        extern int IEllemex.OverburnSize {
            // Returns the engine's current int.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // Sends any int unchanged.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// The most recent error text, read-only; null from the engine becomes a null string.
        /// </summary>
        extern string IEllemex.LastError {
            // The BSTR return is converted and freed by the marshaler.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// A separate COM call from LastError.
        /// </summary>
        extern string IEllemex.ErrorLog {
            // Uses the same BSTR return marshaling.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// GetDrives exists on the oldest interface too, with the media type passed In by value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern EllemexDrives IEllemex.GetDrives([System.Runtime.InteropServices.InAttribute()] ELLEMEX_MEDIA_TYPE lVal);
        /// <summary>
        /// The get-only indexer by media type is also on the oldest interface.
        /// </summary>
        extern string IEllemex.this[[System.Runtime.InteropServices.InAttribute()] ELLEMEX_MEDIA_TYPE lVal] {
            // Each read is one COM call.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// Write-only, with no getter on any version here.
        /// </summary>
        extern int IEllemex.WriteBufferSize {
            // The int goes In unchecked.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        /// <summary>
        /// Write-only, with the path sent as a BSTR.
        /// </summary>
        extern string IEllemex.RuntimeLanguageFile {
            // A null string is passed as a null BSTR.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// The public surface and every numbered block carry APIVersion, so a version check can be
        /// made through any of these references; all four shorts must be variables.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex.APIVersion([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pmajlo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminhi, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short pminlo);
        /// <summary>
        /// ClearErrors through the oldest interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex.ClearErrors();
        /// <summary>
        /// Abort is present on the public surface and in every numbered block, so any of those
        /// references held for this object can call it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemex.Abort();
    }
    
    /// <summary>
    /// Wrapper for the engine's data input stream coclass, created through COM from this GUID. As
    /// with EllemexClass, calls go only through the listed interfaces because no class interface is
    /// generated.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("E22059F9-D6FF-4A11-842A-BA2C16085CE1")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class EllemexDataInputStreamClass : IEllemexDataInputStream2, EllemexDataInputStream, IEllemexDataInputStream {

		/// <summary>
		/// varBuffer is marshaled as a VARIANT (UnmanagedType.Struct on an object). The byte count
		/// travels separately in lSize, so the engine relies on the caller to keep the count
		/// consistent with the buffer contents.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern void Write([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object varBuffer, [System.Runtime.InteropServices.InAttribute()] int lSize);
        /// <summary>
        /// Explicit binding for the first stream interface. It is required so that calls through
        /// IEllemexDataInputStream reach that interface's own vtable slot, and it keeps the same
        /// VARIANT marshaling as the public Write.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IEllemexDataInputStream.Write([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object varBuffer, [System.Runtime.InteropServices.InAttribute()] int lSize);
    }
}
#pragma warning restore 1591
