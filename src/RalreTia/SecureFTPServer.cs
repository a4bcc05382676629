/*
 * Declares two delegate types whose handlers receive a request and a response, each marshaled as a
 * COM interface, while the delegates themselves are hidden from COM.
 */
namespace RalreTia
{
    /// <summary>
    /// Adds a bool Unique argument after the request and response, so handlers take three
    /// arguments.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_StoreEventHandler(
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] RalreTia.IRequest Request,
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] RalreTia.IResponse Response,
        bool Unique
    );

    /// <summary>
    /// Takes only the request and response, with no extra flag.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISecureFtpServerEvents_StructureMountEventHandler(
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] RalreTia.IRequest Request,
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] RalreTia.IResponse Response
    );
}
