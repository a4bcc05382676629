/*
 * Declares managed views of COM types for a zip component: an interface with zip, unzip, abort and
 * about-box calls, a stream object and two collections (of streams and of strings), an empty event
 * interface with its connection-point plumbing, and enums for file modes, error codes, encryption
 * and compression. None of the methods has a managed body; the runtime forwards each call to the
 * COM object behind the interface. Each coclass interface names its implementing class, so `new
 * DartStream()`, `new DartStreams()` and `new DartStrings()` create the matching COM object. The
 * event provider is built around a connection-point container, and Init must run before its
 * connection point and sink list exist.
 */
namespace DartZipLite
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    using System.Reflection;

    // Indicate that this DLL was imported through COM services
    // and that it was NOT created from a .NET assembly.
    [ComImport]
    [Guid("88301935-2AF9-40DE-B92B-66BC1DE4735F")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IZipLite
    {
        #region IZipLite Members
        /// <summary>
        /// DispId -552 is the standard OLE about-box dispatch id.
        /// </summary>
        [DispId(-552)]
        void About();
        [DispId(8)]
        void Abort();
        /// <summary>
        /// Strings cross as BSTRs. In a C# call, omitted [Optional] arguments take their type's
        /// default, so IncludeSubs and PreservePath become false and Encryption becomes
        /// zipNoEncryption (0). A failing HRESULT from the component comes back as a COMException,
        /// because the method is declared void.
        /// </summary>
        [DispId(9)]
        void QuickZip([In] [MarshalAs(UnmanagedType.BStr)] string Source, [In] [MarshalAs(UnmanagedType.BStr)] string Destination, [In] [Optional] bool IncludeSubs, [In] [Optional] bool PreservePath, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string Password, [In] [Optional] EncryptionConstants Encryption);
        /// <summary>
        /// Same argument rules as QuickZip. An omitted OverWrite arrives as false.
        /// </summary>
        [DispId(10)]
        void QuickUnzip([In] [MarshalAs(UnmanagedType.BStr)] string Source, [In] [MarshalAs(UnmanagedType.BStr)] string Destination, [In] [Optional] bool PreservePath, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string Password, [In] [Optional] bool OverWrite);
        #endregion
    }

    #region Coclasses

    /// <summary>
    /// Shares its IID with DartStream below, so both names reach the same native interface. For
    /// early-bound calls on this dual interface, the declaration order sets the vtable slots, not
    /// the DispIds. Reordering members here changes which native method a call reaches.
    /// </summary>
    [ComImport]
    [Guid("0C1F87AD-AE62-11D3-911C-00105A17B608")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IDartStream
    {
        #region IDartStream Members
        /// <summary>
        /// Buffer is marshaled as a VARIANT in both directions, so the callee can replace the
        /// object that Buffer refers to.
        /// </summary>
        [DispId(8)]
        int Read([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object Buffer, [In] [Optional] int Count);
        /// <summary>
        /// Buffer goes in as a VARIANT only; any change the callee makes is not copied back.
        /// </summary>
        [DispId(9)]
        int Write([In] [MarshalAs(UnmanagedType.Struct)] object Buffer, [In] [Optional] int Count);
        [DispId(10)]
        void Clear();
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ReadString([In] [Optional] int Count);
        /// <summary>
        /// The returned VARIANT becomes an object whose runtime type depends on what the COM side
        /// stores in it.
        /// </summary>
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ReadBytes([In] [Optional] int Count);
        /// <summary>
        /// These hidden members take only the address of one byte plus a separate length. The
        /// callee relies on lbufferlength to know how far past that byte it may read or write.
        /// </summary>
        [DispId(97)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void SyncWrite([In] ref byte pcbuffer, [In] int lbufferlength);
        [DispId(98)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void AsyncRead([In] ref byte pcbuffer, [In] int lbufferlength, [MarshalAs(UnmanagedType.Interface), In] ref DartStream handle);
        [DispId(99)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void AsyncWrite([In] ref byte pcbuffer, [In] int lbufferlength);
        [DispId(100)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void MemoryRead([In] ref byte pcbuffer, [In] int lbufferlength);
        [DispId(101)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void MemoryWrite([In] ref byte pcbuffer, [In] int lbufferlength);
        [DispId(102)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void CRead([In] ref byte pcbuffer, [In] int lbufferlength, [MarshalAs(UnmanagedType.Interface), In] ref DartStream handle, [In] [Optional] bool Wait);
        [DispId(103)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void CWrite([In] ref byte pcbuffer, [In] int lbufferlength);
        /// <summary>
        /// A property setter exposed as a plain method, so C# callers must call it directly rather
        /// than assign a property.
        /// </summary>
        [DispId(104)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void put_FileNameEx([In] [MarshalAs(UnmanagedType.BStr)] string newVal);
        /// <summary>
        /// A property getter exposed as a plain method returning int.
        /// </summary>
        [DispId(105)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        int get_SizeEx();
        #endregion
    }

    /// <summary>
    /// DefaultMember lets late-bound callers index the collection directly. C# callers still call
    /// Item(i).
    /// </summary>
    [ComImport]
    [Guid("8243AD9B-A8D4-474D-9C44-CE20C67D4662")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [DefaultMember("Item")]
    public interface IDartStreams : System.Collections.IEnumerable
    {
        #region IDartStreams Members
        /// <summary>
        /// DispId -4 is the standard new-enumerator id. The custom marshaler wraps the COM
        /// IEnumVARIANT in an IEnumerator, which lets foreach work. `new` hides
        /// IEnumerable.GetEnumerator so this COM-backed version is the one bound.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new   System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// DispId 0 marks the default value member that late-bound indexing resolves to.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DartStream Item(int Index);
        [DispId(2)]
        void Add([MarshalAs(UnmanagedType.Interface), In] DartStream pStream);
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DartStream Remove(int Index);
        [DispId(4)]
        void Clear();
        #endregion
    }

    /// <summary>
    /// The DispIds run Find 4, Remove 5, Clear 6, Add 7, but the vtable follows declaration order
    /// (Find, Clear, Remove, Add). Keep this order as declared.
    /// </summary>
    [ComImport]
    [Guid("E9D55101-9683-11D2-BA68-0040053687FE")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IDartStrings : System.Collections.IEnumerable
    {
        #region IDartStrings Members
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// StartAfter is an optional VARIANT passed by reference.
        /// </summary>
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Find([MarshalAs(UnmanagedType.BStr), In] string SubString, [Optional, MarshalAs(UnmanagedType.Struct), In] ref object StartAfter);
        [DispId(6)]
        void Clear();
        /// <summary>
        /// Index is a VARIANT, so any value the COM side can convert is accepted as the key. The
        /// method returns a BSTR.
        /// </summary>
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Remove([MarshalAs(UnmanagedType.Struct), In] ref object Index);
        /// <summary>
        /// An omitted Index arrives as 0.
        /// </summary>
        [DispId(7)]
        void Add([MarshalAs(UnmanagedType.BStr), In] string Item, [Optional, In] int Index);
        #endregion
    }

    /// <summary>
    /// An IDispatch event interface with no members, hidden from COM, so no event can be raised or
    /// handled through it.
    /// </summary>
    [ComVisible(false)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("9EC941FE-6D75-4FE9-89C9-060765EE155E")]
    public interface _IZipLiteEvents { };

    /// <summary>
    /// ComEventInterface ties this interface to the provider type that the runtime creates when
    /// event handlers are attached. No events are declared.
    /// </summary>
    [ComEventInterfaceAttribute(typeof(_IZipLiteEvents), typeof(_IZipLiteEvents_EventProvider))]
    public interface _IZipLiteEvents_Event
    {
        #region Event _IZipLiteEvents_Event Members
        #endregion
    }

    /// <summary>
    /// A sink object handed to the connection point. It exposes no class interface of its own.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IZipLiteEvents_SinkHelper : _IZipLiteEvents
    {
        /// <summary>
        /// Holds the connection cookie for this sink. The constructor starts it at 0.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only this assembly can create sinks.
        /// </summary>
        internal _IZipLiteEvents_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }

    sealed partial class _IZipLiteEvents_EventProvider : _IZipLiteEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor. Init queries it for the event connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Created by Init. Until Init runs it is null.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until Init finds the connection point.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the event IID on the container and creates the sink
        /// list. Callers must run it before using m_ConnectionPoint or m_aEventSinkHelpers.
        /// </summary>
        void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // Guid(byte[]) takes exactly 16 bytes in the Guid's internal field order.
            Guid IID_I_IZipLiteEvents = new Guid(new byte[] {254, 65, 201, 158, 117, 109, 233, 79, 137, 201, 6, 7, 101, 238, 21, 94});
            // The ComTypes declaration returns void, so a container that does not support this IID
            // throws a COMException here. Nothing is assigned in that case.
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_I_IZipLiteEvents, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint as IConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// The cast throws InvalidCastException if pContainer is not a connection-point container.
        /// The connection-point lookup is left to Init.
        /// </summary>
        public _IZipLiteEvents_EventProvider(object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        #region IDisposable Members
        /// <summary>
        /// Runs the Finalize cleanup first. SuppressFinalize then keeps the collector from running
        /// finalization on this object again.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }
        #endregion
    }

    /// <summary>
    /// CoClass makes `new DartStream()` create a DartStreamClass COM object and return it typed as
    /// this interface.
    /// </summary>
    [CoClass(typeof(DartStreamClass))]
    [ComImport]
    [Guid("0C1F87AD-AE62-11D3-911C-00105A17B608")]
    public interface DartStream : IDartStream
    {
    }

    /// <summary>
    /// Its GUID is the CLSID used to create the object, distinct from the interface IID. FCanCreate
    /// marks it creatable.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("0C1F87AE-AE62-11D3-911C-00105A17B608")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class DartStreamClass : IDartStream, DartStream
    {
        /// <summary>
        /// Each member is extern with InternalCall, so the call goes straight to the COM object.
        /// Its signature and DispId must match IDartStream for the class to satisfy that interface.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int Read([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object Buffer, [In] [Optional] int Count);

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int Write([In] [MarshalAs(UnmanagedType.Struct)] object Buffer, [In] [Optional] int Count);

        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ReadString([In] [Optional] int Count);

        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ReadBytes([In] [Optional] int Count);

        [DispId(97)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SyncWrite([In] ref byte pcbuffer, [In] int lbufferlength);

        [DispId(98)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AsyncRead([In] ref byte pcbuffer, [In] int lbufferlength, [In, MarshalAs(UnmanagedType.Interface)] ref DartStream handle);

        [DispId(99)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AsyncWrite([In] ref byte pcbuffer, [In] int lbufferlength);

        [DispId(100)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void MemoryRead([In] ref byte pcbuffer, [In] int lbufferlength);

        [DispId(101)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void MemoryWrite([In] ref byte pcbuffer, [In] int lbufferlength);

        /// <summary>
        /// Wait is optional; an omitted value arrives as false.
        /// </summary>
        [DispId(102)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CRead([In] ref byte pcbuffer, [In] int lbufferlength, [In, MarshalAs(UnmanagedType.Interface)] ref DartStream handle, [In, Optional] bool Wait);

        [DispId(103)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CWrite([In] ref byte pcbuffer, [In] int lbufferlength);

        [DispId(104)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void put_FileNameEx([In] [MarshalAs(UnmanagedType.BStr)] string newVal);

        [DispId(105)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int get_SizeEx();
    }

    /// <summary>
    /// `new DartStreams()` creates a DartStreamsClass and returns it through this interface.
    /// </summary>
    [CoClass(typeof(DartStreamsClass))]
    [ComImport]
    [Guid("8243AD9B-A8D4-474D-9C44-CE20C67D4662")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [DefaultMember("Item")]
    public interface DartStreams : IDartStreams
    {
    }

    /// <summary>
    /// Implementing IEnumerable directly lets foreach use the COM enumerator below without a cast.
    /// </summary>
    [Guid("B22FE43C-D1E8-432A-A862-9F83D5F04732")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    [ComImport]
    public class DartStreamsClass : IDartStreams, DartStreams, IEnumerable
    {
        /// <summary>
        /// Same enumerator marshaling as IDartStreams.GetEnumerator.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DartStream Item(int Index);

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([MarshalAs(UnmanagedType.Interface)] DartStream pStream);

        /// <summary>
        /// Returns the removed stream as a COM interface pointer.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DartStream Remove(int Index);

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
    }

    /// <summary>
    /// `new DartStrings()` creates a DartStringsClass and returns it through this interface.
    /// </summary>
    [CoClass(typeof(DartStringsClass))]
    [ComImport]
    [Guid("E9D55101-9683-11D2-BA68-0040053687FE")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface DartStrings : IDartStrings
    {
    }

    /// <summary>
    /// Only its last GUID group differs from the interface IID. This is the CLSID used for
    /// creation.
    /// </summary>
    [Guid("E9D55102-9683-11D2-BA68-0040053687FE")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class DartStringsClass : IDartStrings, DartStrings, IEnumerable
    {
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        /// <summary>
        /// StartAfter may be omitted. It still travels as a VARIANT by reference.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Find([MarshalAs(UnmanagedType.BStr)] string SubString, [Optional, MarshalAs(UnmanagedType.Struct)] ref object StartAfter);

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();

        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Remove([MarshalAs(UnmanagedType.Struct)] ref object Index);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([MarshalAs(UnmanagedType.BStr)] string Item, [Optional] int Index);
    }
    #endregion

    #region Constant Enums
    /// <summary>
    /// Values 0 to 3 cross COM as plain integers.
    /// </summary>
    [Guid("2C9B7380-AE63-11D3-911C-00105A17B608")]
    public enum FileModeConstants
    {
        createAlways = 0,
        createExisting = 1,
        createUnique = 2,
        createOpen = 3
    }

    /// <summary>
    /// Parameter, file and media errors sit in 12001–12029, archive-level errors in 13001–13501,
    /// and zipAbort is 11103. Member order does not matter: (ZipErrorConstants)12005 is
    /// zipInvalidParam5 even though it is listed last. (ZipErrorConstants)12006 has no name, so its
    /// ToString gives "12006".
    /// </summary>
    [Guid("A5F739A1-0DD6-11D2-AAAC-002EEFFAEFB4")]
    public enum ZipErrorConstants
    {
        zipNoError = 0,
        zipAbort = 11103,
        zipInvalidParam1 = 12001,
        zipInvalidParam2 = 12002,
        zipInvalidParam3 = 12003,
        zipInvalidParam4 = 12004,
        zipInvalidProperty = 12009,
        zipFileOpen = 12023,
        zipOutofSpace = 12025,
        zipWriteError = 12026,
        zipReadError = 12027,
        zipFileNotFound = 12028,
        zipInvalidMedia = 12029,
        zipImproperZipFile = 13001,
        zipCurrentlyActive = 13002,
        zipImproperEOF = 13003,
        zipImproperSpanSize = 13004,
        zipPasswordRequired = 13005,
        zipEncryptionRequired = 13006,
        zipUnknownAlgorithm = 13007,
        zipSizeError = 13008,
        zipInvalidPassword = 13009,
        zipNotRemovable = 13010,
        zipSpanned = 13011,
        zipSpanError = 13012,
        zipWarning = 13501,
        zipInvalidParam5 = 12005
    }

    /// <summary>
    /// Zero, zipNoEncryption, is also the value QuickZip receives when its Encryption argument is
    /// omitted.
    /// </summary>
    [Guid("A5F739A1-0DD6-11D2-AAAC-004FEFFAEFB4")]
    public enum EncryptionConstants
    {
        zipNoEncryption = 0,
        zipStandard = 1,
        zipAESWeak = 2,
        zipAESStrong = 3,
        zipAESMaximum = 4
    }

    /// <summary>
    /// Deflate is the only member, with value 0.
    /// </summary>
    [Guid("A5F739A1-0DD6-11D2-AAAC-003FEFFAEFB4")]
    public enum AlgorithmConstants
    {
        zipDeflate = 0
    }
    #endregion
}
