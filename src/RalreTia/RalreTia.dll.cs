/*
 * Declares, for .NET callers, the COM types of an FTP server component: numeric option sets, the
 * session and session-collection interfaces, the event dispatch interface, one delegate per event,
 * and the server class that can be created. A caller creates SecureFtpServerClass and calls Start
 * with a root directory and an optional port, address and backlog, then later calls Pause or Stop.
 * While the server runs, the component calls into the event interface by dispatch ID. It hands
 * each handler either a session or the request and response for one FTP command. The behaviour of
 * each member lives in the COM object; the attributes here fix how calls and values cross the
 * boundary.
 */
namespace RalreTia
{
    using System;
    using System.Collections;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// Every named member except usageAll is a distinct power of two, so values can be combined
    /// with bitwise OR and tested with AND. For example, usageServerAuthentication |
    /// usageClientAuthentication is 256 + 512 = 768. The enum has no Flags attribute, so ToString
    /// on such a combination prints the number rather than the names.
    /// </summary>
    [System.Runtime.InteropServices.Guid("422FD1D0-C9DA-11D3-912D-00105A17B608")]
    public enum KeyUsageConstants
    {
        /// <summary>
        /// -1 has every bit set in two's complement, so ANDing it with any single usage flag
        /// returns that flag; this makes it match every usage.
        /// </summary>
        usageAll = -1,
        usageEncipherment = 1,
        usageOfflineCrlSign = 2,
        usageCertSign = 4,
        usageKeyAgreement = 8,
        usageDataEncipherment = 16,
        usageEnciphermentKey = 32,
        usageNonRepudiation = 64,
        usageDigitalSignature = 128,
        usageServerAuthentication = 256,
        usageClientAuthentication = 512,
        usageCodeSigning = 1024,
        usageEmailProtection = 2048,
        usageIPSecEndSystem = 4096,
        usageIPSecTunnel = 8192,
        usageIPSecUser = 16384,
        usageTimeStampSigning = 32768,
    }

    /// <summary>
    /// These values are consecutive indices from 0 to 12, not bit flags, so ORing two of them gives
    /// another member or an undefined number rather than a set. For example, providerBaseDSS (4) |
    /// providerBaseDSSDH (3) is 7, which is providerEnhancedDSSDH.
    /// </summary>
    [System.Runtime.InteropServices.Guid("1C42C6BF-EACD-4121-A244-149F12D5FB81")]
    public enum ProviderConstants
    {
        providerBase = 0,
        providerSicrypt = 1,
        providerGemSafe = 2,
        providerBaseDSSDH = 3,
        providerBaseDSS = 4,
        providerDHSchannel = 5,
        providerEnhancedBase = 6,
        providerEnhancedDSSDH = 7,
        providerEnhancedRSAAES = 8,
        providerExchange = 9,
        providerRSASchannel = 10,
        providerStrong = 11,
        providerSchlumberger = 12,
    }

    /// <summary>
    /// Each choice is one consecutive value. secureAuto is 0, so a field of this type left at its
    /// .NET default holds secureAuto.
    /// </summary>
    [System.Runtime.InteropServices.Guid("790C3370-66E2-11D3-90F0-00105A17B608")]
    public enum ProtocolConstants
    {
        secureAuto = 0,
        secureSSL3 = 1,
        secureSSL2 = 2,
        securePCT = 3,
        secureTLS = 4,
        secureNone = 5,
    }

    /// <summary>
    /// ptNone is 0, so an unset value of this type selects no proxy type.
    /// </summary>
    [System.Runtime.InteropServices.Guid("DE7FB162-2E78-4337-8CE8-B5BFA8EFD9DD")]
    public enum ProxyTypeConstants
    {
        ptNone = 0,
        ptSocks4 = 1,
        ptSocks5 = 2,
    }

    /// <summary>
    /// The ignore options are single bits 1, 2, 4 and 8 and can be ORed together. For instance,
    /// secureIgnoreDate | secureIgnoreUntrustedRoot is 2 + 4 = 6, and (value &amp;
    /// secureIgnoreDate) != 0 tells whether that bit is on.
    /// </summary>
    [System.Runtime.InteropServices.Guid("60AD188D-8C01-4E5D-9C83-5A2AAF788709")]
    public enum SecurityConstants
    {
        /// <summary>
        /// Zero sets none of the ignore bits, so it is the value when no option is chosen, and it
        /// is also the .NET default for this enum.
        /// </summary>
        secureNormal = 0,
        secureIgnoreCertificate = 1,
        secureIgnoreDate = 2,
        secureIgnoreUntrustedRoot = 4,
        secureIgnoreSignature = 8,
    }

    /// <summary>
    /// These are sequential states, not flags; a variable of this type defaults to tcpClosed
    /// because that member is 0.
    /// </summary>
    [System.Runtime.InteropServices.Guid("599629D0-0520-11D2-AAA2-0020AFFAEFB4")]
    public enum StateConstants
    {
        tcpClosed = 0,
        tcpConnecting = 1,
        tcpConnected = 2,
        tcpClosing = 3,
    }

    /// <summary>
    /// These are consecutive selectors; locationLocalMachine is 0 and is therefore the default
    /// value.
    /// </summary>
    [System.Runtime.InteropServices.Guid("67DB7750-C9CE-11D3-912D-00105A17B608")]
    public enum StoreLocationConstants
    {
        locationLocalMachine = 0,
        locationCurrentUser = 1,
        locationRemote = 2,
    }

    /// <summary>
    /// ComImport tells the runtime that a COM object implements this interface. FDual means it can
    /// be called through its vtable or through IDispatch using the DispId values, so late-bound
    /// calls reach the right member only while those IDs stay as declared.
    /// </summary>
    [Guid("216C95A4-2834-4095-A45F-129449888EFE")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface ISession
    {
        /// <summary>
        /// Strings cross as BSTRs in both directions, as the MarshalAs attributes on the accessors
        /// specify.
        /// </summary>
        [DispId(1)]
        string Id { [DispId(1)] [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(2)]
        IFtpVariables Variables { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] [DispId(2)] get; }

        /// <summary>
        /// The setter is marked FHidden, so type-library browsers do not show it, but it is still
        /// declared and callable from .NET; the getter stays visible.
        /// </summary>
        [DispId(3)]
        int IdleTime { [DispId(3)] [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [TypeLibFunc(TypeLibFuncFlags.FHidden)] [param: In] set; }

        /// <summary>
        /// The User value is marshalled in and out as a COM interface pointer; like the other
        /// setters here, this setter is hidden in the type library.
        /// </summary>
        [DispId(4)]
        User User { [DispId(4)] [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [param: MarshalAs(UnmanagedType.Interface), In] [DispId(4)] [TypeLibFunc(TypeLibFuncFlags.FHidden)] [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(5)]
        string RemoteAddress { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(5)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr), In] [DispId(5)] [TypeLibFunc(TypeLibFuncFlags.FHidden)] set; }
    }

    /// <summary>
    /// DefaultMember("Item") makes Item the default member, which late-bound clients use when they
    /// index the collection directly. Deriving from IEnumerable lets a .NET foreach walk the
    /// sessions.
    /// </summary>
    [Guid("456450D2-9C04-492F-BCB6-92E4106341E3")]
    [DefaultMember("Item")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface ISessions : IEnumerable
    {
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] get; }

        /// <summary>
        /// Dispatch ID -4 is the standard new-enumerator ID. The custom marshaler wraps the COM
        /// IEnumVARIANT returned here as a .NET IEnumerator, and FRestricted hides the method from
        /// scripting clients. The new keyword replaces IEnumerable.GetEnumerator with this
        /// COM-backed version.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new IEnumerator GetEnumerator();
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        /// <summary>
        /// Index is declared as object with UnmanagedType.Struct, so any boxed value, such as an
        /// int or a string, crosses as a VARIANT and the COM object decides how to interpret it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ISession Item([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Remove takes the same VARIANT index as Item and returns an ISession interface pointer to
        /// the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ISession Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Add is hidden from the type library and takes an interface pointer the caller already
        /// holds.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void Add([MarshalAs(UnmanagedType.Interface)] ISession pSession);
    }

    /// <summary>
    /// InterfaceIsIDispatch makes this a pure dispinterface: the component calls its members
    /// through IDispatch by DispId, not through a vtable. Each handler's ID and parameter order
    /// must therefore match what the component sends.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("7EC3535A-603C-4F96-9361-8703C4645423")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport]
    public interface _ISecureFtpServerEvents
    {
        /// <summary>
        /// PreserveSig on these members means the runtime does not translate the call's result into
        /// an exception, and each method returns void. Cmd arrives as a BSTR alongside the request
        /// and response objects.
        /// </summary>
        [PreserveSig]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Command([MarshalAs(UnmanagedType.BStr)] string Cmd, [MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [PreserveSig]
        [DispId(2)]
        void ChangeDirectoryUp([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [PreserveSig]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void ChangeWorkingDirectory([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [PreserveSig]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Delete([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [PreserveSig]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void Help([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [PreserveSig]
        void List([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        [PreserveSig]
        void Login([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [PreserveSig]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        void Logout([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [PreserveSig]
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MakeDirectory([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [PreserveSig]
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void NameList([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [PreserveSig]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        void RemoveDirectory([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        [PreserveSig]
        void Rename([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(13)]
        [PreserveSig]
        void Retrieve([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        /// <summary>
        /// SessionInit and SessionEnd receive the whole ISession instead of a request and response
        /// pair, so a handler can read its Id, Variables, IdleTime, User and RemoteAddress.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        [PreserveSig]
        void SessionInit([MarshalAs(UnmanagedType.Interface)] ISession Session);
        [PreserveSig]
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SessionEnd([MarshalAs(UnmanagedType.Interface)] ISession Session);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [PreserveSig]
        [DispId(16)]
        void Site([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [PreserveSig]
        void Status([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        /// <summary>
        /// Store is the only command event with a third value argument; Unique travels as a plain
        /// bool with no MarshalAs attribute.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(18)]
        [PreserveSig]
        void Store([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response, bool Unique);
        [PreserveSig]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(19)]
        void StructureMount([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(20)]
        [PreserveSig]
        void Append([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);
        /// <summary>
        /// Number is typed as ErrorConstants and Description arrives as a BSTR, so a handler gets
        /// the numeric code and a text in the same call.
        /// </summary>
        [DispId(21)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [PreserveSig]
        void Error([MarshalAs(UnmanagedType.Interface)] ISession Session, ErrorConstants Number, [MarshalAs(UnmanagedType.BStr)] string Description);
        /// <summary>
        /// The three bool inputs report the results of the certificate checks. Valid is declared
        /// In, Out and by ref, so the value the handler leaves in it is passed back to the
        /// component when the handler returns. For example, a handler that receives ValidDate false
        /// can still set Valid to true.
        /// </summary>
        [DispId(22)]
        [PreserveSig]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Authenticate([In, MarshalAs(UnmanagedType.Interface)] ISecureTcp Child, [In, MarshalAs(UnmanagedType.Interface)] Certificate RemoteCertificate, [In] bool TrustedRoot, [In] bool ValidDate, [In] bool ValidSignature, [In, Out] ref bool Valid);
    }

    /// <summary>
    /// These delegates are ComVisible(false), so they exist only for .NET subscribers. Each one
    /// mirrors the parameter list and marshalling of the event method with the same name, so a
    /// handler can be bound to that event with the same arguments.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_AppendEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    /// <summary>
    /// Valid is by ref here as well, so a handler attached through this delegate can change the
    /// result that flows back through the Authenticate event.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_AuthenticateEventHandler([In, MarshalAs(UnmanagedType.Interface)] ISecureTcp Child, [In, MarshalAs(UnmanagedType.Interface)] Certificate RemoteCertificate, [In] bool TrustedRoot, [In] bool ValidDate, [In] bool ValidSignature, [In, Out] ref bool Valid);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_ChangeDirectoryUpEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_ChangeWorkingDirectoryEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_CommandEventHandler([MarshalAs(UnmanagedType.BStr)] string Cmd, [MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_DeleteEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_ErrorEventHandler([MarshalAs(UnmanagedType.Interface)] ISession Session, ErrorConstants Number, [MarshalAs(UnmanagedType.BStr)] string Description);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_HelpEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_ListEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_LoginEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_LogoutEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_MakeDirectoryEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_NameListEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_RemoveDirectoryEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_RenameEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_RetrieveEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_SessionEndEventHandler([MarshalAs(UnmanagedType.Interface)] ISession Session);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_SessionInitEventHandler([MarshalAs(UnmanagedType.Interface)] ISession Session);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_SiteEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    [ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_StatusEventHandler([MarshalAs(UnmanagedType.Interface)] IRequest Request, [MarshalAs(UnmanagedType.Interface)] IResponse Response);

    /// <summary>
    /// ComImport with a Guid lets new SecureFtpServerClass() create the COM object by its class ID,
    /// and FLicensed marks the class as needing a license at creation. ClassInterfaceType.None
    /// means no extra class interface is generated, so callers use the interfaces it implements.
    /// The ComSourceInterfaces string names the event interface, and its trailing nulls end the
    /// list.
    /// </summary>
    [Guid("D5B52C25-8DE7-48BC-869D-E3ACE527BACA")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed)]
    [ComSourceInterfaces("RalreTia._ISecureFtpServerEvents\0\0")]
    [ComImport]
    public class SecureFtpServerClass : ISecureFtpServer, SecureFtpServer, _ISecureFtpServerEvents_Event
    {
        /// <summary>
        /// Dispatch ID -552 is the standard about-box ID. Like every method in this class, the body
        /// is extern and InternalCall, so the call goes to the COM object.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void About();
        /// <summary>
        /// If the caller omits LocalPort, it is 21 through DefaultParameterValue. LocalAddress and
        /// Backlog are optional but carry no default value in metadata, and RootDirectory is
        /// required and passed as a BSTR.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Start([In, MarshalAs(UnmanagedType.BStr)] string RootDirectory, [In, Optional, DefaultParameterValue(21)] int LocalPort, [In, Optional, MarshalAs(UnmanagedType.BStr)] string LocalAddress, [In, Optional] int Backlog);
        /// <summary>
        /// Pause and Stop take no arguments and are dispatched by IDs 14 and 15, right after
        /// Start's 13.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Pause();
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Stop();
    }
}
