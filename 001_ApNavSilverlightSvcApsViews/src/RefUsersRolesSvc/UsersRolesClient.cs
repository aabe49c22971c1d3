namespace ApNavSilverlightSvcAps.RefUsersRolesSvc
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public interface UsersRoles
    {
        System.IAsyncResult BeginUsers(System.AsyncCallback callback, object asyncState);

        System.Collections.ObjectModel.ObservableCollection<string> EndUsers(System.IAsyncResult result);
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public partial class UsersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs
    {
        private object[] results;

        public UsersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState)
        {
            this.results = results;
        }

        public System.Collections.ObjectModel.ObservableCollection<string> Result
        {
            get
            {
                base.RaiseExceptionIfNecessary();
                return ((System.Collections.ObjectModel.ObservableCollection<string>)(this.results[0]));
            }
        }
    }

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public partial class UsersRolesClient : System.ServiceModel.ClientBase<ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles>, ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles
    {
        private BeginOperationDelegate onBeginUsersDelegate;

        private EndOperationDelegate onEndUsersDelegate;

        private System.Threading.SendOrPostCallback onUsersCompletedDelegate;

        public UsersRolesClient(string endpointConfigurationName, string remoteAddress) :
                base(endpointConfigurationName, remoteAddress)
        {
        }

        public event System.EventHandler<UsersCompletedEventArgs> UsersCompleted;

        System.IAsyncResult ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles.BeginUsers(System.AsyncCallback callback, object asyncState)
        {
            return base.Channel.BeginUsers(callback, asyncState);
        }

        System.Collections.ObjectModel.ObservableCollection<string> ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles.EndUsers(System.IAsyncResult result)
        {
            return base.Channel.EndUsers(result);
        }

        private System.IAsyncResult OnBeginUsers(object[] inValues, System.AsyncCallback callback, object asyncState)
        {
            return ((ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles)(this)).BeginUsers(callback, asyncState);
        }

        private object[] OnEndUsers(System.IAsyncResult result)
        {
            System.Collections.ObjectModel.ObservableCollection<string> retVal = ((ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles)(this)).EndUsers(result);
            return new object[] {
                    retVal};
        }

        private void OnUsersCompleted(object state)
        {
            if ((this.UsersCompleted != null))
            {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.UsersCompleted(this, new UsersCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        public void UsersAsync()
        {
            if ((this.onBeginUsersDelegate == null))
            {
                this.onBeginUsersDelegate = new BeginOperationDelegate(this.OnBeginUsers);
            }
            if ((this.onEndUsersDelegate == null))
            {
                this.onEndUsersDelegate = new EndOperationDelegate(this.OnEndUsers);
            }
            if ((this.onUsersCompletedDelegate == null))
            {
                this.onUsersCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnUsersCompleted);
            }
            base.InvokeAsync(this.onBeginUsersDelegate, null, this.onEndUsersDelegate, this.onUsersCompletedDelegate, null);
        }

        protected override ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles CreateChannel()
        {
            return new UsersRolesClientChannel(this);
        }

        private class UsersRolesClientChannel : ChannelBase<ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles>, ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles
        {
            public UsersRolesClientChannel(System.ServiceModel.ClientBase<ApNavSilverlightSvcAps.RefUsersRolesSvc.UsersRoles> client) :
                    base(client)
            {
            }

            public System.IAsyncResult BeginUsers(System.AsyncCallback callback, object asyncState)
            {
                object[] _args = new object[0];
                System.IAsyncResult _result = base.BeginInvoke("Users", _args, callback, asyncState);
                return _result;
            }

            public System.Collections.ObjectModel.ObservableCollection<string> EndUsers(System.IAsyncResult result)
            {
                object[] _args = new object[0];
                System.Collections.ObjectModel.ObservableCollection<string> _result = ((System.Collections.ObjectModel.ObservableCollection<string>)(base.EndInvoke("Users", _args, result)));
                return _result;
            }
        }
    }
}
