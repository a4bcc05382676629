/*
 * Under a lock on the provider, unadvises each sink helper's cookie, releases the connection point
 * if it is a COM object, and nulls both fields so a later call does nothing.
 */
namespace DartZipLite
{
    using System.Runtime.InteropServices;
    using System.Threading;

    // The other half of the event provider: Dispose calls this to let go of the connection point.
#pragma warning disable CS0465
    sealed partial class _IZipLiteEvents_EventProvider
    {
        public void Finalize()
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint != null)
                {
                    foreach (_IZipLiteEvents_SinkHelper helper in m_aEventSinkHelpers)
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    if (Marshal.IsComObject(m_ConnectionPoint))
                        Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                // Released in finally, so an Unadvise that throws still frees the lock.
                Monitor.Exit(this);
            }
        }
    }
}
