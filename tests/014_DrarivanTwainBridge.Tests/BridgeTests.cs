/*
 * Tests the TWAIN bridge's pipe messages and its scanning through the helper process. The first
 * three tests use TwoWayPipeCommunication directly. Scan backs the scanner with a temporary folder
 * of TIFF pages named through DRARIVAN_SCANNER, and returns the pending count and image bytes of
 * each page delivered.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Text.Json;
using System.Threading;
using DrarivanTwainBridge;
using Xunit;

namespace DrarivanTwainBridge.Tests
{
    public class BridgeTests
    {
        [Fact]
        public void MessagesRoundTripThroughTheConverterAndThePipes()
        {
            var options = new JsonSerializerOptions { Converters = { new SendDataConverter() } };
            using (var server = new TwoWayPipeCommunication())
            {
                // GetClientHandles gives two handles separated by a space. The split-message test
                // writes to handles[0] and the server reads it, and the client takes the two
                // handles in swapped order.
                var handles = server.GetClientHandles().Split(' ');
                using (var client = new TwoWayPipeCommunication(handles[1], handles[0]))
                {
                    var sent = new SendData<CapabilityContainerOneValueFloat>("SetCapability",
                        new CapabilityContainerOneValueFloat(AdvancedCapability.CapDuplexEnabled) { Value = 1 });
                    server.SendLine(JsonSerializer.Serialize(sent, sent.GetType()), CancellationToken.None).Wait();
                    // The message is read back as the non-generic SendData, so the
                    // SendDataConverter in options must rebuild the concrete container type.
                    var typed = JsonSerializer.Deserialize<SendData>(client.ReceiveLine(CancellationToken.None).Result, options);
                    var container = Assert.IsType<CapabilityContainerOneValueFloat>(typed.Value);
                    Assert.Equal(("SetCapability", (int)AdvancedCapability.CapDuplexEnabled, 1f), (typed.Method, container.Capability, container.Value));

                    server.SendLine(JsonSerializer.Serialize(new SendData("GetShowUserInterface")), CancellationToken.None).Wait();
                    var plain = JsonSerializer.Deserialize<SendData>(client.ReceiveLine(CancellationToken.None).Result, options);
                    // A message sent without a value reads back with Empty set and Value null.
                    Assert.True(plain.Empty);
                    Assert.Null(plain.Value);

                    client.SendLine(JsonSerializer.Serialize(new ReceiveData<bool>(true)), CancellationToken.None).Wait();
                    Assert.True(JsonSerializer.Deserialize<ReceiveData<bool>>(server.ReceiveLine(CancellationToken.None).Result).Value);
                }
            }
        }

        [Fact]
        public void CancelledReadReturnsTheCancelMarker()
        {
            using (var server = new TwoWayPipeCommunication())
            using (var cancel = new CancellationTokenSource(200))
            {
                // The token cancels after 200 ms while nothing has been sent, and the read must
                // return the CANCEL marker.
                Assert.Equal(TwoWayPipeCommunication.CANCEL, server.ReceiveLine(cancel.Token).Result);
            }
        }

        [Fact]
        public void AMessageThatArrivesInTwoPartsIsReadWhole()
        {
            using (var server = new TwoWayPipeCommunication())
            using (var sender = new FileStream(server.GetClientHandles().Split(' ')[0], FileMode.Open, FileAccess.Write))
            {
                var line = JsonSerializer.Serialize(new ReceiveData<List<string>>(new List<string> { "Scanner one", "Scanner two" }));
                var bytes = System.Text.Encoding.UTF8.GetBytes(line);
                var received = server.ReceiveLine(CancellationToken.None);
                // A message is a 4-byte BitConverter length followed by the UTF-8 text. Here only
                // 10 bytes come first and the rest follow 300 ms later, so the read started above
                // must wait until the counted length has arrived.
                sender.Write(BitConverter.GetBytes(bytes.Length), 0, 4);
                sender.Write(bytes, 0, 10);
                sender.Flush();
                Thread.Sleep(300);
                sender.Write(bytes, 10, bytes.Length - 10);
                sender.Flush();
                Assert.Equal(line, received.Result);
            }
        }

        /// <summary>
        /// The scan screen's sequence against the stand-in scanner, through the helper process.
        /// </summary>
        private static List<(int Pending, byte[] Image)> Scan(string[] pages, bool cancelFirst, int scans = 1)
        {
            // A new folder for each call keeps the pages of one test apart from those of another.
            var folder = Path.Combine(Path.GetTempPath(), "scanner-" + Guid.NewGuid());
            Directory.CreateDirectory(folder);
            var scanned = new List<(int, byte[])>();
            try
            {
                foreach (var page in pages)
                {
                    using (var bitmap = new Bitmap(40, 60))
                    {
                        bitmap.SetPixel(1, 1, Color.Black);
                        bitmap.Save(Path.Combine(folder, page), ImageFormat.Tiff);
                    }
                }
                Environment.SetEnvironmentVariable("DRARIVAN_SCANNER", folder);
                using (var device = TwainDeviceAccess.GetTwainDevice(true))
                {
                    // Setting Cancel on the first page when cancelFirst is true is what stops the
                    // remaining pages.
                    device.Scanned += (s, e) =>
                    {
                        scanned.Add((e.PendingTransfers, File.ReadAllBytes(e.ScannedImage)));
                        e.Cancel = cancelFirst;
                    };
                    device.OpenDataSourceManager();
                    var sources = new DataSourceCollection(device);
                    Assert.Equal(1, sources.Count);
                    sources.Current = 0;
                    device.ShowUserInterface = false;
                    device.TransferMode = TransferMode.TwsxNative;
                    device.SetAlignment();
                    // The session opens only after the source, user interface, transfer mode and
                    // alignment are set, and capabilities are checked and set after it opens.
                    device.OpenSession();
                    Assert.True(device.IsCapabilitySupported(AdvancedCapability.CapDuplexEnabled));
                    device.SetCapability(new CapabilityContainerOneValueFloat(AdvancedCapability.CapDuplexEnabled) { Value = 1 });
                    Assert.False(device.ShowUserInterface);
                    // Each pass opens and closes a session on the same device, and each pass must
                    // deliver every page again.
                    for (var i = 0; i < scans; i++)
                    {
                        device.StartSession();
                        device.CloseSession();
                    }
                }
                return scanned;
            }
            finally
            {
                // The environment variable is process-wide, so it is cleared here before later
                // tests run.
                Environment.SetEnvironmentVariable("DRARIVAN_SCANNER", null);
                Directory.Delete(folder, true);
            }
        }

        [Fact]
        public void ScanThroughTheHelperDeliversEachPage()
        {
            var scanned = Scan(new[] { "page1.tif", "page2.tif" }, false);
            // The pending count falls as pages arrive: 1 after the first of two pages, 0 after the
            // last.
            Assert.Equal(new[] { 1, 0 }, scanned.ConvertAll(p => p.Pending));
            foreach (var page in scanned)
            {
                using (var image = Image.FromStream(new MemoryStream(page.Image)))
                    Assert.Equal(new Size(40, 60), image.Size);
            }
        }

        [Fact]
        public void EachScanOfOneHelperDeliversItsPages()
        {
            // Three scans of two pages give the 1, 0 pattern three times over.
            Assert.Equal(new[] { 1, 0, 1, 0, 1, 0 }, Scan(new[] { "page1.tif", "page2.tif" }, false, 3).ConvertAll(p => p.Pending));
        }

        [Fact]
        public void CancelInTheHandlerStopsTheScan()
        {
            Assert.Single(Scan(new[] { "page1.tif", "page2.tif" }, true));
        }
    

        [Fact]
        public void DeviceErrorInTheHelperReachesTheCallerAndTheHelperGoesOn()
        {
            Environment.SetEnvironmentVariable("DRARIVAN_SCANNER", Path.GetTempPath());
            try
            {
                using (var device = TwainDeviceAccess.GetTwainDevice(true))
                {
                    var sources = new DataSourceCollection(device);
                    Assert.Throws<DrarivanTwainBridgeException>(() => sources.Current = 5);
                    // After source 5 is refused, the current source is still 0 and the device
                    // still answers.
                    Assert.Equal(0, sources.Current);
                }
            }
            finally
            {
                Environment.SetEnvironmentVariable("DRARIVAN_SCANNER", null);
            }
        }
}
}
