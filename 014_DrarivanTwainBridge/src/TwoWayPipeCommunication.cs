/*
 * Frames text messages over a pair of anonymous pipes between a parent and a child process. The
 * parent builds both server ends and passes the client ends to the child, as handle strings on
 * Windows or as /proc descriptor paths on Unix; the child opens them with the string constructor.
 * Each message is a 4-byte length in machine byte order followed by UTF-8 bytes. Reads poll
 * PeekNamedPipe until data arrives, so a cancellation token can end a wait, and a cancelled wait
 * yields the CANCEL string instead of an exception.
 */
using System;
using System.Diagnostics;
using System.IO.Pipes;
using Microsoft.Win32.SafeHandles;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using System.Threading.Tasks;

namespace DrarivanTwainBridge
{
    /// <summary>
    /// Provides methods for communicating between two processes using two anonymous pipes.
    /// Each TwoWayPipeCommunication instance hows one pipe for receiving data, and another for sending data.
    /// </summary>
    public class TwoWayPipeCommunication : IDisposable
    {
        /// <summary>
        /// Returned in place of a message when a wait is cancelled; ExternalTwainDevice also sends
        /// it as a method name.
        /// </summary>
        public const string CANCEL = "Cancel";
        private readonly PipeStream _pipeIn;
        private readonly PipeStream _pipeOut;
        /// <summary>
        /// Largest accepted message length in bytes; ReceiveLine rejects longer prefixes before
        /// allocating a buffer.
        /// </summary>
        private const int MAXSTRING = 1000000;
        private bool _disposed;

        /// <summary>
        /// Mono on Unix closes every inherited descriptor when it starts a process, and cannot wait
        /// for a pipe to drain; there the child opens the parent's pipes by their /proc paths.
        /// </summary>
        private static readonly bool Unix = Environment.OSVersion.Platform == PlatformID.Unix;

        [DllImport("libc", SetLastError = true, EntryPoint = "open")]
        private static extern int OpenPath(string path, int flags);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern bool PeekNamedPipe(SafeHandle handle, byte[] buffer, uint nBufferSize, ref uint bytesRead, ref uint bytesAvail, ref uint BytesLeftThisMessage);

        /// <summary>
        /// Constructor.
        /// </summary>
        public TwoWayPipeCommunication()
        {
            // Server ends live in the parent; both are inheritable so the started child receives
            // the client ends.
            _pipeIn = new AnonymousPipeServerStream(PipeDirection.In, System.IO.HandleInheritability.Inheritable);
            _pipeOut = new AnonymousPipeServerStream(PipeDirection.Out, System.IO.HandleInheritability.Inheritable);
        }
 
        /// <summary>
        /// Constructor.
        /// </summary>
        public TwoWayPipeCommunication(string pipeIn, string pipeOut)
        {
            // The first argument is opened for reading, so it must be the client end of the
            // parent's send pipe, which is the second handle given by the parent's
            // GetClientHandles.
            _pipeIn = OpenClient(PipeDirection.In, pipeIn);
            _pipeOut = OpenClient(PipeDirection.Out, pipeOut);
        }

        private static PipeStream OpenClient(PipeDirection direction, string handle)
        {
            // Windows handle strings are used as they are; only a string starting with a slash is
            // taken as a /proc path.
            if (!handle.StartsWith("/")) return new AnonymousPipeClientStream(direction, handle);
            // Flags 0 and 1 are O_RDONLY and O_WRONLY, matching the pipe's direction; a negative
            // descriptor means the open failed.
            var fd = OpenPath(handle, direction == PipeDirection.In ? 0 : 1);
            if (fd < 0) throw new DrarivanTwainBridgeException($"Cannot open the pipe {handle}.");
            return new AnonymousPipeClientStream(direction, new SafePipeHandle((IntPtr)fd, true));
        }

        private static string ProcPath(PipeStream pipe)
        {
            // On Unix the pipe handle is the descriptor number, so descriptor 7 in process 4321
            // gives /proc/4321/fd/7.
            return $"/proc/{Process.GetCurrentProcess().Id}/fd/{pipe.SafePipeHandle.DangerousGetHandle()}";
        }

        public string GetClientHandles()
        {
            // The order is receive pipe, then send pipe, as the parent sees them.
            if (Unix) return $"{ProcPath(_pipeIn)} {ProcPath(_pipeOut)}";
            return
                $"{((AnonymousPipeServerStream)_pipeIn).GetClientHandleAsString()} {((AnonymousPipeServerStream)_pipeOut).GetClientHandleAsString()}";
        }

        public void DisposeClientHandles()
        {
            // On Unix the child opens the pipes by path, maybe after this call, so the parent's
            // copies stay until the pipes close.
            if (Unix) return;
            ((AnonymousPipeServerStream)_pipeIn).DisposeLocalCopyOfClientHandle();
            ((AnonymousPipeServerStream)_pipeOut).DisposeLocalCopyOfClientHandle();
        }

        public async Task SendLine(string line, CancellationToken token)
        {
            var bufferToSend = Encoding.UTF8.GetBytes(line);
            // Example: the line {"A":1} is 7 UTF-8 bytes, sent as the prefix 07 00 00 00 on a
            // little-endian machine, followed by the bytes.
            await SendBytes(BitConverter.GetBytes(bufferToSend.Length), token).ConfigureAwait(false);
            await SendBytes(bufferToSend, token).ConfigureAwait(false);
        }

        private async Task SendBytes(byte[] buffer, CancellationToken token)
        {
            await _pipeOut.WriteAsync(buffer, 0, buffer.Length).ConfigureAwait(false);
            // On Windows each write waits until the reader has taken the bytes, so a send blocks
            // until the other side reads.
            if (!Unix) _pipeOut.WaitForPipeDrain();
        }

        public async Task<string> ReceiveLine(CancellationToken token)
        {
            var readResult = await ReadBytes(4, token).ConfigureAwait(false);
            if (readResult.Canceled) return CANCEL;
            var bufferLength = BitConverter.ToInt32(readResult.Buffer, 0);
            // A zero length is refused as an error, so an empty string cannot be sent as a
            // message.
            if (bufferLength == 0) throw new DrarivanTwainBridgeException("No data received.");
            if (bufferLength > MAXSTRING) throw new DrarivanTwainBridgeException("Data is too large.");
            var result = await ReadBytes(bufferLength, token).ConfigureAwait(false);
            if (result.Canceled) return CANCEL;
            return Encoding.UTF8.GetString(result.Buffer);
        }

        private async Task<ReadBytesResult> ReadBytes(int size, CancellationToken token)
        {
            var inBuffer = new byte[size];
            // Polls every 25 ms. The read below starts only once data is present, so a cancelled
            // token can end an idle wait.
            var bufferExist = Task.Run(async () =>
            {
                while (!token.IsCancellationRequested && !DoesPipeHaveBytesInBuffer(_pipeIn.SafePipeHandle))
                {
                    await Task.Delay(25).ConfigureAwait(false);
                }
            });

            if (await WithCancellation(bufferExist, token).ConfigureAwait(false))
                return new ReadBytesResult() { Canceled = true };
            
            // A single ReadAsync may return fewer bytes than asked, so reads repeat until the
            // buffer is full.
            var total = 0;
            while (total < size)
            {
                var readTask = _pipeIn.ReadAsync(inBuffer, total, size - total);
                if (await WithCancellation(readTask, token).ConfigureAwait(false))
                    return new ReadBytesResult() { Canceled = true };
                var read = await readTask.ConfigureAwait(false);
                // Zero bytes means the writer closed the pipe in the middle of a message.
                if (read == 0) throw new DrarivanTwainBridgeException("No data received.");
                total += read;
            }
            return new ReadBytesResult() { Buffer = inBuffer };
        }

        private async Task<bool> WithCancellation(Task task, CancellationToken token)
        {
            // True means the wait was cancelled; the given task is left running.
            var completion = new TaskCompletionSource<bool>();
            using (token.Register(() => { completion.SetResult(true); }))
            {
                await Task.WhenAny(task, completion.Task).ConfigureAwait(false);
                // The poll stops as soon as the token is cancelled, which can be before the
                // registration above has completed the other task.
                if (completion.Task.IsCompleted || token.IsCancellationRequested) return true;
            }

            return false;
        }
        
        public void Dispose()
        {
            if (_disposed) return;
            _disposed = true;
            _pipeIn?.Dispose();
            _pipeOut?.Dispose();
        }

        private bool DoesPipeHaveBytesInBuffer(SafeHandle streamHandle)
        {
            var mem = new byte[1];
            uint read = 0;
            uint avail = 0;
            uint left = 0;
            var isPipeDataAvailable = PeekNamedPipe(
                streamHandle,
                mem,
                1,
                ref read,
                ref avail,
                ref left
            );
            
            // A failed peek, for example on a broken pipe, counts as no data, so the poll keeps
            // waiting until the token is cancelled.
            return isPipeDataAvailable && avail > 0;
        }
    }

    /// <summary>
    /// Either Canceled is set, or Buffer holds exactly the requested number of bytes.
    /// </summary>
    internal class ReadBytesResult
    {
        public bool Canceled { get; set; }
        public byte[] Buffer { get; set; }
    }
}
