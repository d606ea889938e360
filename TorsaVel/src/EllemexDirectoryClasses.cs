/*
 * Exposes a COM directory tree to .NET code through two imported coclasses: one for directories
 * and one for their entries. Every member is an extern with InternalCall, so the runtime forwards
 * each call to the COM object created for the class's Guid and holds no managed state. Directories
 * are built by calling AddDirectory, AddFile or AddFile2, and the returned containers accept
 * further calls at the next level. Entries can be found by name, by index or through enumeration.
 * Each entry reports its name, size, priorities and position. Sizes always cross the boundary as
 * two ints.
 */
namespace TorsaVel
{
   using System;
   using System.Collections;
   using System.Reflection;
   using System.Runtime.CompilerServices;
   using System.Runtime.InteropServices;

    /// <summary>
    /// The CoClass EllemexDirectoryContainerClass.
    /// </summary>
    [ComImport()]
    [Guid("4B4EB92E-62AC-478F-9C3A-CC766467BB48")]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    public class EllemexDirectoryContainerClass : IEllemexDirectoryContainer, EllemexDirectoryContainer, IEllemexDirectory
    {
        /// <summary>
        /// DispId 0 is the COM default value, and it matches the DefaultMember attribute, so
        /// default or indexed access on this class resolves here. It returns the entry interface,
        /// not the entry container that Entry2 returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IEllemexDirectoryEntry Item([In] int Index);

        /// <summary>
        /// DispId -4 is the standard new-enumerator id. The custom marshaler wraps the COM
        /// enumerator as an IEnumerator, which is what lets foreach walk the directory.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        /// <summary>
        /// The new subdirectory comes back as a container, so AddDirectory and AddFile can be
        /// called on it to build deeper levels.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EllemexDirectoryContainer AddDirectory([In] [MarshalAs(UnmanagedType.BStr)] string bstrName, [In] int lDirectoryPriority);

        /// <summary>
        /// The content is supplied by the producer object. Its length is split across two int
        /// parameters, a high and a low part, instead of one 64-bit value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EllemexDirectoryEntryContainer AddFile([In] [MarshalAs(UnmanagedType.BStr)] string bstrName, [In] [MarshalAs(UnmanagedType.Interface)] EllemexFileProducer pProducer, [In] int iHiWordLength, [In] int iLoWordLength, [In] int iPriority, [In] int iDirectoryPriority);

        /// <summary>
        /// Takes a source path in place of a producer and split length. It has no length
        /// parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EllemexDirectoryEntryContainer AddFile2([In] [MarshalAs(UnmanagedType.BStr)] string bstrName, [In] [MarshalAs(UnmanagedType.BStr)] string bstrSourcePath, [In] int iPriority, [In] int iDirectoryPriority);

        /// <summary>
        /// The bool tells the caller whether the COM object reported removing an entry with that
        /// name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern bool RemoveEntry([In] [MarshalAs(UnmanagedType.BStr)] string bstrName);

        /// <summary>
        /// Name-based counterpart of Entry2. Both return the entry container type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EllemexDirectoryEntryContainer Entry([In] [MarshalAs(UnmanagedType.BStr)] string bstrName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EllemexDirectoryEntryContainer Entry2([In] int iIndex);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EllemexDirectoryContainer SubDirectory([In] [MarshalAs(UnmanagedType.BStr)] string bstrName);

        /// <summary>
        /// Explicit implementations route calls made through IEllemexDirectory to the same COM methods
        /// as the public members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IEllemexDirectoryEntry IEllemexDirectory.Item([In] int Index);

        /// <summary>
        /// Reachable only by casting to IEllemexDirectory, because the class declares no public
        /// Count.
        /// </summary>
        extern int IEllemexDirectory.Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        extern IEnumerator IEllemexDirectory.GetEnumerator();
    }

    /// <summary>
    /// The CoClass EllemexDirectoryEntryContainerClass.
    /// </summary>
    [ComImport()]
    [Guid("3F5569F3-DC88-4ACB-9DE2-62EAD8ECD0FF")]
    [ClassInterface(ClassInterfaceType.None)]
    public class EllemexDirectoryEntryContainerClass : IEllemexDirectoryEntryContainer, EllemexDirectoryEntryContainer, IEllemexDirectoryEntry
    {
        /// <summary>
        /// Both arguments are ref, so the COM side writes the high and low parts into the caller's
        /// variables. C# requires them to be assigned before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Size([In] [Out] ref int plHiWordSize, [In] [Out] ref int plLoWordSize);

        /// <summary>
        /// SpecialName marks this as the setter half of a Size property. It uses DispId 10,
        /// separate from the Size method's DispId 5.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(10)]
        public virtual extern void set_Size([In] int lHiWordSize, [In] int p1);

        /// <summary>
        /// Setter with an enable flag plus an int argument. It uses DispId 17.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(17)]
        public virtual extern void set_Flags([In] bool bEnable, [In] int p1);

        extern string IEllemexDirectoryEntry.Name
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern IEllemexDirectory IEllemexDirectoryEntry.SubDirectory
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Indexed getter taking a content object in and out; the entry reports its status as a
        /// ELLEMEX_ENTRY_ERROR value instead of throwing.
        /// </summary>
        extern ELLEMEX_ENTRY_ERROR IEllemexDirectoryEntry.this[[In] [Out] [MarshalAs(UnmanagedType.Interface)] EllemexFileContent pContent]
        {
            // The content object travels in and out, so the COM side may replace the caller's
            // reference.
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern string IEllemexDirectoryEntry.SourceFilePath
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// Same in/out contract as the public Size method, reached when the object is used through
        /// IEllemexDirectoryEntry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IEllemexDirectoryEntry.Size([In] [Out] ref int plHiWordSize, [In] [Out] ref int plLoWordSize);

        extern int IEllemexDirectoryEntry.FilePriority
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern int IEllemexDirectoryEntry.DirOrder
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Read-only here. No setter is declared for id, DataStartSec, FilePriority or DirOrder.
        /// </summary>
        extern int IEllemexDirectoryEntry.id
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern int IEllemexDirectoryEntry.DataStartSec
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
    }
}
