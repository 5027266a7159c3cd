/*
 * Serves a parent process over two pipe pairs: a command loop reads JSON requests, invokes the
 * named method on a TWAIN device by reflection and writes back the result or the exception, while
 * the device's Scanned events go over a separate scan pipe. Each scan event is sent out, then the
 * handler blocks for a reply carrying the cancel flag and acknowledges it. Both paths share one
 * cancellation source, cancelled when the parent process exits, and every pipe call receives its
 * token. Start blocks its caller in the command loop.
 */
namespace DradaTra
{
    using System;
    using System.Diagnostics;
    using System.Threading;
    using System.Threading.Tasks;
    using DradaTraBridge;
    using Fasterflect;
    using System.Text.Json;
    using System.Text.Json.Serialization;

    internal class TwainInterface : IDisposable
    {
        private const string RECEIVED = "Received";

        private readonly TwoWayPipeCommunication _communication;
        private readonly TwoWayPipeCommunication _scanCommunication;
        /// <summary>
        /// Cancelled only by the parent process's Exited handler; checked by Start and the scan
        /// handler after each blocking receive.
        /// </summary>
        private readonly CancellationTokenSource _cancelToken = new CancellationTokenSource();
        private readonly ITwainDevice _twainDevice;
        private bool _disposed;
        private readonly JsonSerializerOptions _jsonSerializerOptions;

        internal TwainInterface(string processId, string pipeOut, string pipeIn, string pipeScanOut, string pipeScanIn)
        {
            _jsonSerializerOptions = new JsonSerializerOptions()
            {
                Converters = { new SendDataConverter() }
            };

            _twainDevice = new InternalTwainDevice();
            _communication = new TwoWayPipeCommunication(pipeIn, pipeOut);
            _scanCommunication = new TwoWayPipeCommunication(pipeScanIn, pipeScanOut);

            _twainDevice.Scanned += _twainDevice_Scanned;

            // processId must parse as an integer naming a running process, else construction
            // throws; EnableRaisingEvents is required for Exited to fire.
            var process = Process.GetProcessById(Convert.ToInt32(processId));
            process.EnableRaisingEvents = true;
            process.Exited += (s, e) =>
            {
                _cancelToken.Cancel();
            };
        }

        internal void Start()
        {
            while (!_cancelToken.IsCancellationRequested)
            {
                // Blocks synchronously on the async read; when cancellation cuts it short, Receive
                // returns a placeholder with Cancelled set and no method.
                var data = Receive().Result;

                if (_cancelToken.IsCancellationRequested)
                    return;

                object result;

                try
                {
                    // Empty requests call the method with no arguments; otherwise Value is passed
                    // as the single argument.
                    if (data.Empty)
                    {
                        result = _twainDevice.CallMethod(data.Method);
                    }
                    else
                    {
                        result = _twainDevice.CallMethod(data.Method, data.Value);
                    }
                }
                catch (Exception ex)
                {
                    // If the exception's type name matches no Exceptions member, exceptionType
                    // stays at the enum's default value.
                    Enum.TryParse<Exceptions>(ex.GetType().Name, out var exceptionType);
                    _communication.SendLine(JsonSerializer.Serialize(new ReceiveData() { Error = true, ExceptionType = exceptionType, Message = ex.ToString() }), _cancelToken.Token).Wait();
                    continue;
                }

                Send(result).Wait();
            }
        }

        private async Task<SendData> ReceiveScan()
        {
            return await Receive(_scanCommunication, _cancelToken.Token).ConfigureAwait(false);
        }

        private async Task<SendData> Receive()
        {
            return await Receive(_communication, _cancelToken.Token).ConfigureAwait(false);
        }

        private async Task<SendData> Receive(TwoWayPipeCommunication comm, CancellationToken token)
        {
            var data = await comm.ReceiveLine(token).ConfigureAwait(false);

            if (token.IsCancellationRequested)
                return new SendData { Cancelled = true };

            return JsonSerializer.Deserialize<SendData>(data, _jsonSerializerOptions);
        }

        private async Task Send(object result)
        {
            await Send(result, _communication, _cancelToken.Token).ConfigureAwait(false);
        }

        private async Task SendScan(object result)
        {
            await Send(result, _scanCommunication, _cancelToken.Token).ConfigureAwait(false);
        }

        private async Task Send(object result, TwoWayPipeCommunication comm, CancellationToken token)
        {
            if (result is null)
            {
                await comm.SendLine(JsonSerializer.Serialize(new ReceiveData()), token).ConfigureAwait(false);
                return;
            }

            // Builds ReceiveData<T> with T the result's runtime type, e.g. ReceiveData<int> for a
            // boxed int, passing result to its constructor.
            var receiveData = Activator.CreateInstance(typeof(ReceiveData<>).MakeGenericType(result.GetType()), result);

            await comm.SendLine(JsonSerializer.Serialize(receiveData), token).ConfigureAwait(false);
        }

        private void _twainDevice_Scanned(object sender, ScannedEventArgs e)
        {
            if (_cancelToken.IsCancellationRequested)
            {
                e.Cancel = true;
                return;
            }

            SendScan(e).Wait();

            //wait for cancel
            var data = ReceiveScan().Result;

            // A receive cut short by the parent exiting yields a cancelled placeholder with no value.
            if (_cancelToken.IsCancellationRequested)
            {
                e.Cancel = true;
                return;
            }

            // Acknowledges the reply before applying it; Value must be a boxed bool or the cast
            // throws inside the event.
            SendScan(RECEIVED).Wait();

            e.Cancel = (bool)data.Value;
        }

        public void Dispose()
        {
            // Repeated calls return early, so each pipe and the device are disposed once.
            if (_disposed)
                return;

            _disposed = true;

            _twainDevice?.Dispose();

            _communication?.Dispose();
            _scanCommunication?.Dispose();
        }
    }
}
