// Stand-in for the Silverlight run time: the base of generated service clients. A call goes over HTTP to the
// client's address as POST address/Operation with the arguments as a JSON array; the reply is the JSON result.
using System.ComponentModel;
using System.Net.Http;
using System.Reflection;
using System.Text;
using System.Text.Json;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Threading;

namespace System.ServiceModel
{
    public class EndpointAddress
    {
        public EndpointAddress(string uri) { Uri = new Uri(uri); }
        public Uri Uri { get; }
    }

    public interface ICommunicationObject
    {
        IAsyncResult BeginOpen(AsyncCallback callback, object state);
        void EndOpen(IAsyncResult result);
        IAsyncResult BeginClose(AsyncCallback callback, object state);
        void EndClose(IAsyncResult result);
    }

    public interface IClientChannel
    {
        T GetProperty<T>() where T : class;
    }

    public abstract class ClientBase<TChannel> : ICommunicationObject where TChannel : class
    {
        private static readonly HttpClient Http = new HttpClient();
        private TChannel channel;

        /// <summary>
        /// This and the next constructor ignore the configuration name and set no address, so a
        /// channel's call throws InvalidOperationException; Silverlight instead reads the endpoint
        /// from ServiceReferences.ClientConfig.
        /// </summary>
        protected ClientBase() { }
        protected ClientBase(string endpointConfigurationName) { }
        protected ClientBase(string endpointConfigurationName, string remoteAddress) : this(endpointConfigurationName, new EndpointAddress(remoteAddress)) { }
        protected ClientBase(string endpointConfigurationName, EndpointAddress remoteAddress) { Address = remoteAddress; }
        /// <summary>
        /// The binding is ignored, so its timeouts, sizes and cookie settings have no effect here,
        /// unlike Silverlight, where the binding shapes the channel it builds.
        /// </summary>
        protected ClientBase(Channels.Binding binding, EndpointAddress remoteAddress) { Address = remoteAddress; }

        internal EndpointAddress Address { get; }

        protected TChannel Channel => channel ??= CreateChannel();

        public IClientChannel InnerChannel => (IClientChannel)Channel;

        /// <summary>
        /// Silverlight's ClientBase builds the channel through its channel factory; this base
        /// throws instead, so only a client that overrides this method gets a Channel.
        /// </summary>
        protected virtual TChannel CreateChannel() { throw new NotSupportedException("The client creates no channel"); }

        protected delegate IAsyncResult BeginOperationDelegate(object[] inValues, AsyncCallback asyncCallback, object state);

        protected delegate object[] EndOperationDelegate(IAsyncResult result);

        protected class InvokeAsyncCompletedEventArgs : AsyncCompletedEventArgs
        {
            internal InvokeAsyncCompletedEventArgs(object[] results, Exception error, bool cancelled, object userState)
                : base(error, cancelled, userState) { Results = results; }
            public object[] Results { get; }
        }

        /// <summary>Begins the call; its end and the completion run on the dispatcher when the reply arrives.</summary>
        protected void InvokeAsync(BeginOperationDelegate beginOperationDelegate, object[] inValues, EndOperationDelegate endOperationDelegate, SendOrPostCallback operationCompletedCallback, object userState)
        {
            var dispatcher = Dispatcher.Main;
            dispatcher.Begin();
            void Complete(object[] results, Exception error) =>
                dispatcher.Complete(() => operationCompletedCallback(new InvokeAsyncCompletedEventArgs(results, error, false, userState)));
            try
            {
                beginOperationDelegate(inValues, result =>
                {
                    object[] results = null;
                    Exception error = null;
                    try { results = endOperationDelegate(result); }
                    catch (Exception ex) { error = ex; }
                    Complete(results, error);
                }, userState);
            }
            catch (Exception ex) { Complete(null, ex); }
        }

        IAsyncResult ICommunicationObject.BeginOpen(AsyncCallback callback, object state) { return Done(callback, state); }
        void ICommunicationObject.EndOpen(IAsyncResult result) { }
        IAsyncResult ICommunicationObject.BeginClose(AsyncCallback callback, object state) { return Done(callback, state); }
        void ICommunicationObject.EndClose(IAsyncResult result) { }

        private static IAsyncResult Done(AsyncCallback callback, object state)
        {
            var source = new TaskCompletionSource<object>(state);
            source.SetResult(null);
            callback?.Invoke(source.Task);
            return source.Task;
        }

        protected class ChannelBase<T> : IClientChannel where T : class
        {
            private readonly ClientBase<T> client;

            protected ChannelBase(ClientBase<T> client) { this.client = client; }

            /// <summary>
            /// Always null here, so GetProperty&lt;IHttpCookieContainerManager&gt;() gives no
            /// cookie manager even where Silverlight would return one for a binding with its HTTP
            /// cookie container enabled.
            /// </summary>
            public TProperty GetProperty<TProperty>() where TProperty : class { return null; }

            protected IAsyncResult BeginInvoke(string methodName, object[] args, AsyncCallback callback, object state)
            {
                var address = client.Address ?? throw new InvalidOperationException("The client has no address");
                var source = new TaskCompletionSource<string>(state);
                Http.PostAsync(address.Uri.AbsoluteUri + "/" + methodName, new StringContent(JsonSerializer.Serialize(args), Encoding.UTF8, "application/json"))
                    .ContinueWith(async sent =>
                    {
                        try
                        {
                            var response = await sent;
                            var body = await response.Content.ReadAsStringAsync();
                            if (!response.IsSuccessStatusCode) throw new HttpRequestException("The remote server returned an error: " + response.StatusCode + ". " + body);
                            source.SetResult(body);
                        }
                        catch (Exception ex) { source.SetException(ex is AggregateException a ? a.InnerException : ex); }
                        callback?.Invoke(source.Task);
                    });
                return source.Task;
            }

            /// <summary>The reply read as the type the contract's End method returns.</summary>
            protected object EndInvoke(string methodName, object[] args, IAsyncResult result)
            {
                var body = ((Task<string>)result).GetAwaiter().GetResult();
                var returns = typeof(T).GetMethod("End" + methodName).ReturnType;
                return returns == typeof(void) ? null : JsonSerializer.Deserialize(body, returns);
            }
        }
    }
}

namespace System.ServiceModel.Channels
{
    public abstract class Binding { }

    public interface IHttpCookieContainerManager
    {
        Net.CookieContainer CookieContainer { get; set; }
    }
}
