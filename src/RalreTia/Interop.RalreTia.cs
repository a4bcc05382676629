/*
 * Forwards each event of the _ISecureFtpServerEvents interface to a matching delegate held in a
 * public field of one sink class. Code in this assembly creates the sink through its internal
 * constructor and assigns whichever delegate fields it needs. Each interface method checks only
 * its own field. When that field is null, the method returns without doing anything, so an
 * unhandled event is dropped rather than raising an error. Apart from the delegates, the only
 * state is an integer cookie that starts at zero.
 */
namespace RalreTia {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// FHidden marks the type as hidden when a type library is browsed. ClassInterfaceType.None
    /// means no class interface is generated, so COM reaches the object only through the
    /// _ISecureFtpServerEvents interface it implements.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _ISecureFtpServerEvents_SinkHelper : _ISecureFtpServerEvents {
        
        /// <summary>
        /// There is one public field per event, and each may be null. Assigning a field replaces
        /// any handler already there, while combining with += keeps both handlers and invokes them
        /// in the order they were added.
        /// </summary>
        public _ISecureFtpServerEvents_CommandEventHandler m_CommandDelegate;
        
        public _ISecureFtpServerEvents_ChangeDirectoryUpEventHandler m_ChangeDirectoryUpDelegate;
        
        public _ISecureFtpServerEvents_ChangeWorkingDirectoryEventHandler m_ChangeWorkingDirectoryDelegate;
        
        public _ISecureFtpServerEvents_DeleteEventHandler m_DeleteDelegate;
        
        public _ISecureFtpServerEvents_HelpEventHandler m_HelpDelegate;
        
        public _ISecureFtpServerEvents_ListEventHandler m_ListDelegate;
        
        public _ISecureFtpServerEvents_LoginEventHandler m_LoginDelegate;
        
        public _ISecureFtpServerEvents_LogoutEventHandler m_LogoutDelegate;
        
        public _ISecureFtpServerEvents_MakeDirectoryEventHandler m_MakeDirectoryDelegate;
        
        public _ISecureFtpServerEvents_NameListEventHandler m_NameListDelegate;
        
        public _ISecureFtpServerEvents_RemoveDirectoryEventHandler m_RemoveDirectoryDelegate;
        
        public _ISecureFtpServerEvents_RenameEventHandler m_RenameDelegate;
        
        public _ISecureFtpServerEvents_RetrieveEventHandler m_RetrieveDelegate;
        
        public _ISecureFtpServerEvents_SessionInitEventHandler m_SessionInitDelegate;
        
        public _ISecureFtpServerEvents_SessionEndEventHandler m_SessionEndDelegate;
        
        public _ISecureFtpServerEvents_SiteEventHandler m_SiteDelegate;
        
        public _ISecureFtpServerEvents_StatusEventHandler m_StatusDelegate;
        
        public _ISecureFtpServerEvents_StoreEventHandler m_StoreDelegate;
        
        public _ISecureFtpServerEvents_StructureMountEventHandler m_StructureMountDelegate;
        
        public _ISecureFtpServerEvents_AppendEventHandler m_AppendDelegate;
        
        public _ISecureFtpServerEvents_ErrorEventHandler m_ErrorDelegate;
        
        public _ISecureFtpServerEvents_AuthenticateEventHandler m_AuthenticateDelegate;
        
        /// <summary>
        /// The constructor sets this to zero. Nothing in this class reads or changes it after that,
        /// so any later value comes from code outside the class.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Because the constructor is internal, only code in this assembly can create a sink.
        /// Setting every field here gives the same values as the runtime defaults of zero and null,
        /// so a new sink ignores every event until its fields are assigned.
        /// </summary>
        internal _ISecureFtpServerEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_CommandDelegate = null;
            this.m_ChangeDirectoryUpDelegate = null;
            this.m_ChangeWorkingDirectoryDelegate = null;
            this.m_DeleteDelegate = null;
            this.m_HelpDelegate = null;
            this.m_ListDelegate = null;
            this.m_LoginDelegate = null;
            this.m_LogoutDelegate = null;
            this.m_MakeDirectoryDelegate = null;
            this.m_NameListDelegate = null;
            this.m_RemoveDirectoryDelegate = null;
            this.m_RenameDelegate = null;
            this.m_RetrieveDelegate = null;
            this.m_SessionInitDelegate = null;
            this.m_SessionEndDelegate = null;
            this.m_SiteDelegate = null;
            this.m_StatusDelegate = null;
            this.m_StoreDelegate = null;
            this.m_StructureMountDelegate = null;
            this.m_AppendDelegate = null;
            this.m_ErrorDelegate = null;
            this.m_AuthenticateDelegate = null;
        }
        
        /// <summary>
        /// Passes the command text together with the same request and response objects to the
        /// handler. With no handler the call does nothing, and this class never touches the
        /// response.
        /// </summary>
        public void Command(string command, IRequest request, IResponse response) {
            if ((this.m_CommandDelegate != null)) {
                this.m_CommandDelegate(command, request, response);
                return;
            }
        }
        
        /// <summary>
        /// Like the other request events, this hands the caller's own request and response objects
        /// to the handler. Because they are interface references, any change the handler makes
        /// through them is visible to the caller.
        /// </summary>
        public void ChangeDirectoryUp(IRequest request, IResponse response) {
            if ((this.m_ChangeDirectoryUpDelegate != null)) {
                this.m_ChangeDirectoryUpDelegate(request, response);
                return;
            }
        }
        
        public void ChangeWorkingDirectory(IRequest request, IResponse response) {
            if ((this.m_ChangeWorkingDirectoryDelegate != null)) {
                this.m_ChangeWorkingDirectoryDelegate(request, response);
                return;
            }
        }
        
        public void Delete(IRequest request, IResponse response) {
            if ((this.m_DeleteDelegate != null)) {
                this.m_DeleteDelegate(request, response);
                return;
            }
        }
        
        public void Help(IRequest request, IResponse response) {
            if ((this.m_HelpDelegate != null)) {
                this.m_HelpDelegate(request, response);
                return;
            }
        }
        
        public void List(IRequest request, IResponse response) {
            if ((this.m_ListDelegate != null)) {
                this.m_ListDelegate(request, response);
                return;
            }
        }
        
        public void Login(IRequest request, IResponse response) {
            if ((this.m_LoginDelegate != null)) {
                this.m_LoginDelegate(request, response);
                return;
            }
        }
        
        public void Logout(IRequest request, IResponse response) {
            if ((this.m_LogoutDelegate != null)) {
                this.m_LogoutDelegate(request, response);
                return;
            }
        }
        
        public void MakeDirectory(IRequest request, IResponse response) {
            if ((this.m_MakeDirectoryDelegate != null)) {
                this.m_MakeDirectoryDelegate(request, response);
                return;
            }
        }
        
        public void NameList(IRequest request, IResponse response) {
            if ((this.m_NameListDelegate != null)) {
                this.m_NameListDelegate(request, response);
                return;
            }
        }
        
        public void RemoveDirectory(IRequest request, IResponse response) {
            if ((this.m_RemoveDirectoryDelegate != null)) {
                this.m_RemoveDirectoryDelegate(request, response);
                return;
            }
        }
        
        public void Rename(IRequest request, IResponse response) {
            if ((this.m_RenameDelegate != null)) {
                this.m_RenameDelegate(request, response);
                return;
            }
        }
        
        public void Retrieve(IRequest request, IResponse response) {
            if ((this.m_RetrieveDelegate != null)) {
                this.m_RetrieveDelegate(request, response);
                return;
            }
        }
        
        /// <summary>
        /// Session events carry only the session object, with no request or response pair.
        /// </summary>
        public void SessionInit(ISession session) {
            if ((this.m_SessionInitDelegate != null)) {
                this.m_SessionInitDelegate(session);
                return;
            }
        }
        
        public void SessionEnd(ISession session) {
            if ((this.m_SessionEndDelegate != null)) {
                this.m_SessionEndDelegate(session);
                return;
            }
        }
        
        public void Site(IRequest request, IResponse response) {
            if ((this.m_SiteDelegate != null)) {
                this.m_SiteDelegate(request, response);
                return;
            }
        }
        
        public void Status(IRequest request, IResponse response) {
            if ((this.m_StatusDelegate != null)) {
                this.m_StatusDelegate(request, response);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the append flag unchanged. This class never routes Store calls to
        /// m_AppendDelegate, so a handler attached only to Append does not see a Store call, even
        /// when append is true.
        /// </summary>
        public void Store(IRequest request, IResponse response, bool append) {
            if ((this.m_StoreDelegate != null)) {
                this.m_StoreDelegate(request, response, append);
                return;
            }
        }
        
        public void StructureMount(IRequest request, IResponse response) {
            if ((this.m_StructureMountDelegate != null)) {
                this.m_StructureMountDelegate(request, response);
                return;
            }
        }
        
        /// <summary>
        /// Takes only a request and response and is dispatched separately from Store. The two
        /// fields share a handler only if the same delegate is assigned to both.
        /// </summary>
        public void Append(IRequest request, IResponse response) {
            if ((this.m_AppendDelegate != null)) {
                this.m_AppendDelegate(request, response);
                return;
            }
        }
        
        /// <summary>
        /// Passes the session, the error code and its description to the handler. When no handler
        /// is set, the error is discarded here without any other signal.
        /// </summary>
        public void Error(ISession session, ErrorConstants error, string description) {
            if ((this.m_ErrorDelegate != null)) {
                this.m_ErrorDelegate(session, error, description);
                return;
            }
        }
        
        /// <summary>
        /// reject is passed by reference, so the handler can set it and the caller reads the new
        /// value after this method returns. Without a handler, reject keeps the value the caller
        /// passed in: for example, false stays false and the certificate is not rejected by this
        /// sink. The verified, trusted and chainedInMessage flags are forwarded exactly as given.
        /// </summary>
        public void Authenticate(ISecureTcp secureTcp, Certificate certificate, bool verified, bool trusted, bool chainedInMessage, ref bool reject) {
            if ((this.m_AuthenticateDelegate != null)) {
                this.m_AuthenticateDelegate(secureTcp, certificate, verified, trusted, chainedInMessage, ref reject);
                return;
            }
        }
    }
}
