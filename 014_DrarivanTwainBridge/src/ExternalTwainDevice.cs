/*
 * Drives a scanner through a separate helper process while looking like a local device to callers.
 * Each public call becomes a JSON SendData message whose Method is the caller's own name. It is
 * written on one pipe pair and answered by a ReceiveData reply, which is turned back into a value
 * or rethrown as an exception. StartSession also uses a second pipe pair, on which the helper
 * pushes one message per scanned image while the main pipe waits for the session to end. Any pipe
 * failure restarts the helper process.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Text.Json;
using System.Threading;
using System.Threading.Tasks;

namespace DrarivanTwainBridge
{
    public class ExternalTwainDevice : ITwainDevice, IDisposable
    {
        /// <summary>
        /// Started from the directory of this assembly, not from the current directory.
        /// </summary>
        private const string Twain32 = "DrarivanTwain32.exe";
        /// <summary>
        /// Cancelled only by Dispose; once cancelled, sends are skipped and receives return the
        /// cancel marker.
        /// </summary>
        private CancellationTokenSource _cancel;
        private Process _process;
        /// <summary>
        /// Request and reply pipes for every device call. Replies carry no request id, so each call
        /// reads the next reply and calls must not interleave.
        /// </summary>
        private TwoWayPipeCommunication _communication;
        /// <summary>
        /// Used only inside StartSession, for per-image messages and the handler's Cancel answer.
        /// </summary>
        private TwoWayPipeCommunication _scanCommunication;
        private bool _disposed;
        
        public event EventHandler<ScannedEventArgs> Scanned;

        /// <summary>
        /// Each get or set is a full round trip to the helper, not a cached value.
        /// </summary>
        public bool ShowUserInterface
        {
            get => GetShowUserInterface();
            set => SetShowUserInterface(value);
        }

        public bool EnableExtendedCapabilities
        {
            get => GetEnableExtendedCapabilities();
            set => SetEnableExtendedCapabilities(value);
        }

        public TransferMode TransferMode
        {
            get => GetTransferMode();
            set => SetTransferMode(value);
        }

        public ExternalTwainDevice()
        {
            Initialize();
        }

        private void Initialize()
        {
            _process = new Process();
            _cancel = new CancellationTokenSource();
            _communication = new TwoWayPipeCommunication();
            _scanCommunication = new TwoWayPipeCommunication();
            _process.StartInfo.WorkingDirectory = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location));
            _process.StartInfo.FileName = Path.Combine(_process.StartInfo.WorkingDirectory, Twain32);
            _process.StartInfo.CreateNoWindow = true;
            _process.StartInfo.UseShellExecute = false;
            // The helper gets this process id and four pipe handles: the receive and send ends of
            // the call pipes, then those of the scan pipes, as strings from GetClientHandles.
            _process.StartInfo.Arguments = $"{Process.GetCurrentProcess().Id} {_communication.GetClientHandles()} {_scanCommunication.GetClientHandles()}";
            // Required for Exited to fire, which restarts the helper when it dies.
            _process.EnableRaisingEvents = true;
            _process.Exited += Process_Exited;
            _process.Start();
            // Runs only after Start, once the child has inherited the handles.
            _communication.DisposeClientHandles();
            _scanCommunication.DisposeClientHandles();
        }

        public void ReInitialize()
        {
            // Dispose sets _disposed, so the flag is cleared here to let Process_Exited and
            // Dispose act on the new process.
            if (_process != null && !_disposed)
            {
                Dispose();
                _disposed = false;
            }

            Initialize();
        }

        public bool GetShowUserInterface()
        {
            // CallerMemberName fills in "GetShowUserInterface" as the message's Method. These
            // names are what the helper receives, so renaming a public method changes the message
            // it sends.
            return SendEmptyAndReceive<bool>();
        }

        public void SetShowUserInterface(bool value)
        {
            SendAndReceiveEmpty(value);
        }

        public bool GetEnableExtendedCapabilities()
        {
            return SendEmptyAndReceive<bool>();
        }

        public void SetEnableExtendedCapabilities(bool value)
        {
            SendAndReceiveEmpty(value);
        }

        public TransferMode GetTransferMode()
        {
            return SendEmptyAndReceive<TransferMode>();
        }

        public void SetTransferMode(TransferMode value)
        {
            SendAndReceiveEmpty(value);
        }

        public bool IsCapabilitySupported(Capability capability)
        {
            return SendAndReceive<Capability, bool>(capability);
        }

        public bool IsCapabilitySupported(AdvancedCapability capability)
        {
            return SendAndReceive<AdvancedCapability, bool>(capability);
        }

        public void SetCapability(CapabilityContainerOneValueFloat capability)
        {
            SendAndReceiveEmpty(capability);
        }

        public void SelectSource()
        {
            SendEmptyAndReceiveEmpty();
        }

        public void OpenDataSourceManager()
        {
            SendEmptyAndReceiveEmpty();
        }

        public void CloseSession()
        {
            SendEmptyAndReceiveEmpty();
        }

        public void OpenSession()
        {
            SendEmptyAndReceiveEmpty();
        }
        
        public void SetAlignment()
        {
            SendEmptyAndReceiveEmpty();
        }

        public void StartSession()
        {
            // The linked source ends the image loop either on Dispose or when the main pipe's
            // final reply arrives.
            using (var cancel = CancellationTokenSource.CreateLinkedTokenSource(_cancel.Token))
            {
                // Only the request is sent here; its reply comes when the whole session is over
                // and is read by the task below.
                SendEmpty();
                var session = Task.Run(() =>
                {
                    Receive();
                    cancel.Cancel();
                });

                while (!cancel.IsCancellationRequested)
                {
                    // Blocks until the helper sends an image or the session ends. On cancellation
                    // this returns the cancel marker record, whose Value is unset, and the check
                    // below catches it.
                    var data = GetResponseData<ScannedEventArgs>(_scanCommunication, cancel.Token);
                    if (cancel.IsCancellationRequested) break;
                    Scanned?.Invoke(this, data.Value);
                    // The handler's Cancel choice goes back with Method set to the CANCEL
                    // constant.
                    SendData(new SendData<bool>(TwoWayPipeCommunication.CANCEL, data.Value.Cancel), _scanCommunication, cancel.Token);
                    // The helper acknowledges before it ends the session, so the acknowledgement
                    // is read even when the session's end arrives first; else the next scan reads it.
                    Receive(_scanCommunication, _cancel.Token);
                    // Stops reading images; the call still waits below for the helper to end the
                    // session.
                    if (data.Value.Cancel) break;
                }

                // Waits for the final reply and rethrows any exception raised while reading it.
                session.GetAwaiter().GetResult();
            }
        }

        public List<string> GetDataSourceCollection()
        {
            return SendEmptyAndReceive<List<string>>();
        }

        public int GetDataSourceCollectionCurrent()
        {
            return SendEmptyAndReceive<int>();
        }

        public void SetDataSourceCollectionCurrent(int value)
        {
            SendAndReceiveEmpty(value);
        }

        /// <summary>
        /// The four helpers differ only in whether a parameter is sent and whether a value is read
        /// back; Empty in SendData marks a message that has no parameter.
        /// </summary>
        private R SendAndReceive<T, R>(T value, [CallerMemberName] string method = null)
        {
            return SendAndReceiveData<R>(new SendData<T>(method, value));
        }

        private R SendEmptyAndReceive<R>([CallerMemberName] string method = null)
        {
            return SendAndReceiveData<R>(new SendData(method));
        }

        private void SendAndReceiveEmpty<T>(T value, [CallerMemberName] string method = null)
        {
            SendAndReceiveEmptyData(new SendData<T>(method, value));
        }

        private void SendEmptyAndReceiveEmpty([CallerMemberName] string method = null)
        {
            SendAndReceiveEmptyData(new SendData(method));
        }

        private R SendAndReceiveData<R> (SendData transferData)
        {
            SendData(transferData, _communication, _cancel.Token);
            return GetResponse<R>();
        }
        
        private T GetResponse<T>()
        {
            return GetResponseData<T>().Value;
        }

        private ReceiveData<T> GetResponseData<T>()
        {
            return GetResponseData<T>(_communication, _cancel.Token);
        }

        private ReceiveData<T> GetResponseData<T>(TwoWayPipeCommunication comm, CancellationToken token)
        {
            var json = Receive(comm, token);
            // The cancel marker becomes an error record instead of a throw, so GetResponse returns
            // default(T) after Dispose.
            if (json == TwoWayPipeCommunication.CANCEL) return new ReceiveData<T>() { Error = true, Message = TwoWayPipeCommunication.CANCEL };
            var data = JsonSerializer.Deserialize<ReceiveData<T>>(json);
            if (data.Error)
            {
                // Each error kind is rethrown as its own type: OperationCancelled as
                // OperationCancelledException, Twain as TwainException, Exception as a plain
                // Exception, and None as DrarivanTwainBridgeException. Only the helper's message
                // text survives.
                switch (data.ExceptionType)
                {
                    case Exceptions.OperationCancelled:
                        throw new OperationCancelledException(data.Message);
                    case Exceptions.Twain:
                        throw new TwainException(data.Message);
                    case Exceptions.Exception:
                        throw new Exception(data.Message);
                    case Exceptions.None:
                        throw new DrarivanTwainBridgeException(data.Message);
                }
            }

            return data;
        }

        private string Receive()
        {
            return Receive(_communication, _cancel.Token);
        }

        private string Receive(TwoWayPipeCommunication comm, CancellationToken token)
        {
            // An already cancelled token skips the pipe read and yields the cancel marker.
            if (token.IsCancellationRequested) return TwoWayPipeCommunication.CANCEL;
            try
            {
                // Blocks the calling thread on the asynchronous read.
                return comm.ReceiveLine(token).Result;
            }
            catch (System.Exception e)
            {
                // Any read failure, including a zero or oversized length, restarts the helper
                // before the wrapping exception is thrown, so the next call talks to a fresh
                // process.
                ReInitialize();
                throw new DrarivanTwainBridgeException("Error while receive response from external twain scan.", e);
            }
        }

        private void SendAndReceiveEmptyData(SendData transferData)
        {
            SendData(transferData, _communication, _cancel.Token);
            // The reply is read as data so that an error reply is rethrown here, as for calls
            // with a value.
            GetResponseData<object>();
        }

        private void SendEmpty([CallerMemberName] string method = null)
        {
            SendData(new SendData(method), _communication,_cancel.Token);
        }

        private void SendData(SendData transferData, TwoWayPipeCommunication comm, CancellationToken token)
        {
            if (token.IsCancellationRequested)
            {
                return;
            }

            try
            {
                // The runtime type is passed so that a SendData<T>'s Parameter and ParameterType
                // are written, not only the base fields.
                comm.SendLine(JsonSerializer.Serialize(transferData, transferData.GetType()), token).Wait();
            }
            catch (System.Exception e)
            {
                ReInitialize();
                throw new DrarivanTwainBridgeException("Error while sending response to external twain scan.", e);
            }
        }

        /// <summary>
        /// Raised on a thread-pool thread, so the unexpected exit is only logged here and does not
        /// reach the caller of a device method.
        /// </summary>
        private void Process_Exited(object sender, EventArgs e)
        {
            // A kill from Dispose also raises Exited; this flag keeps that from starting a new
            // helper.
            if (_disposed) return;
            ReInitialize();
            Debug.WriteLine("Twain scan process closed unexpectedly.");
        }

        public void Dispose()
        {
            // Repeated calls do nothing. The helper is killed before its pipes are closed and
            // pending waits are cancelled.
            if (_disposed) return;
            _disposed = true;
            _process?.Kill();
            _process?.Dispose();
            _communication?.Dispose();
            _scanCommunication?.Dispose();
            _cancel?.Cancel();
            _cancel?.Dispose();
        }
    }
}
