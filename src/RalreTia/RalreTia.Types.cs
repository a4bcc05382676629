/*
 * Declares the managed view of a COM type library: an enum and dual, dispatchable interfaces whose
 * calls the runtime hands to the COM object, plus a coclass interface for creating the FTP server.
 * Only the certificate and FTP server interfaces declare members; the rest carry just a GUID and
 * their interface flags.
 */
namespace RalreTia
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("5A6C1E21-3B7D-4F0A-9C2E-7D1B2A9E4C01")]
    public enum ErrorConstants
    {
    }

    [Guid("5A6C1E21-3B7D-4F0A-9C2E-7D1B2A9E4C02")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface IRequest
    {
    }

    [Guid("5A6C1E21-3B7D-4F0A-9C2E-7D1B2A9E4C03")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface IResponse
    {
    }

    [Guid("5A6C1E21-3B7D-4F0A-9C2E-7D1B2A9E4C04")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface ISecureTcp
    {
    }

    [Guid("5A6C1E21-3B7D-4F0A-9C2E-7D1B2A9E4C05")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface User
    {
    }

    [Guid("5A6C1E21-3B7D-4F0A-9C2E-7D1B2A9E4C06")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface IFtpVariables
    {
    }

    [Guid("5A6C1E21-3B7D-4F0A-9C2E-7D1B2A9E4C07")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface Certificate
    {
        /// <summary>
        /// Both properties are get-only and bound to dispatch ids 1 and 2; each BSTR result is
        /// marshalled into a managed string.
        /// </summary>
        [DispId(1)]
        string SerialNumber { [DispId(1)] [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(2)]
        string IssuedBy { [DispId(2)] [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    [Guid("5A6C1E21-3B7D-4F0A-9C2E-7D1B2A9E4C08")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport]
    public interface ISecureFtpServer
    {
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void About();
        /// <summary>
        /// RootDirectory is the only required argument; a C# caller that leaves out LocalPort sends
        /// 21, and one that leaves out LocalAddress or Backlog sends null or 0, as those two
        /// declare no default.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Start([In, MarshalAs(UnmanagedType.BStr)] string RootDirectory, [In, Optional, DefaultParameterValue(21)] int LocalPort, [In, Optional, MarshalAs(UnmanagedType.BStr)] string LocalAddress, [In, Optional] int Backlog);
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Pause();
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Stop();
    }

    [ComVisible(false)]
    public interface _ISecureFtpServerEvents_Event
    {
    }

    /// <summary>
    /// Shares the GUID of ISecureFtpServer, and through CoClass the C# expression new
    /// SecureFtpServer() creates a SecureFtpServerClass, whose object exposes both the server
    /// methods and the event interface.
    /// </summary>
    [CoClass(typeof(SecureFtpServerClass))]
    [Guid("5A6C1E21-3B7D-4F0A-9C2E-7D1B2A9E4C08")]
    [ComImport]
    public interface SecureFtpServer : ISecureFtpServer, _ISecureFtpServerEvents_Event
    {
    }
}
