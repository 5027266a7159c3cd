/*
 * Runs scans in this process through the Drarivan.TwainProSdk library, mapping each ITwainDevice
 * call onto the SDK device with enum casts that keep numeric values. The SDK's Scanned event is
 * re-raised with the image saved to a temporary TIFF file, whose path the handler receives; the
 * file is deleted once the handler returns. The data source list is an SDK collection kept in a
 * field, created by GetDataSourceCollection and rebuilt on ReInitialize.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Drarivan.TwainProSdk;

namespace DrarivanTwainBridge
{
    public class InternalTwainDevice : ITwainDevice, IDisposable
    {
        /// <summary>
        /// Folder name under the system temp path where scanned images are written for a short
        /// time.
        /// </summary>
        private const string TempScanPath = "BenchmarkScan";
        private TwainPro _twainPro;
        private Drarivan.TwainProSdk.TwainDevice _twainDevice;
        /// <summary>
        /// Null until GetDataSourceCollection runs; the Current accessors need it.
        /// </summary>
        private Drarivan.TwainProSdk.DataSourceCollection _collection;
        private bool _disposed;

        public event EventHandler<ScannedEventArgs> Scanned;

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

        public InternalTwainDevice()
        {
            Initialize();
        }

        private void Initialize()
        {
            _twainPro = new TwainPro();
            _twainPro.Licensing.UnlockRuntime(0, 0, 0, 0);
            _twainDevice = new Drarivan.TwainProSdk.TwainDevice(_twainPro);
            _twainDevice.Scanned += TwainDevice_Scanned;
        }

        public void ReInitialize()
        {
            // Only whether a collection existed is kept; a new collection is then built fresh on
            // the new device.
            var hadCollection = _collection != null;
            if (_twainPro != null && !_disposed)
            {
                Dispose();
            }

            // Cleared even when Dispose was skipped, so a device already disposed by the caller
            // can be revived here.
            _disposed = false;
            Initialize();
            if (hadCollection)
            {
                _collection = new Drarivan.TwainProSdk.DataSourceCollection(_twainDevice);
            }
        }

        private void TwainDevice_Scanned(object sender, Drarivan.TwainProSdk.ScannedEventArgs e)
        {
            // With no subscriber, nothing is saved and the SDK's Cancel is left as it was.
            if (Scanned == null) return;
            var tempFolder = Path.Combine(Path.GetTempPath(), TempScanPath);
            if (!Directory.Exists(tempFolder))
            {
                Directory.CreateDirectory(tempFolder);
            }

            // A new GUID per image keeps repeated scans from overwriting each other's files.
            var tempFile = Path.Combine(tempFolder, $"{Guid.NewGuid().ToString()}.tif");
            e.ScannedImage.SaveFile(tempFile);
            var args = new ScannedEventArgs()
            {
                Cancel = e.Cancel,
                PendingTransfers = e.PendingTransfers,
                ScannedImage = tempFile
            };

            try
            {
                // Handlers must read or copy the file during the event; it is deleted right after,
                // even if a handler throws.
                Scanned.Invoke(this, args);
            }
            finally
            {
                try
                {
                    if (File.Exists(tempFile))
                    {
                        File.Delete(tempFile);
                    }
                }
                catch
                {
                    // ignored
                }
            }

            // Reached only when the handlers return normally, so a handler's Cancel reaches the
            // SDK only in that case.
            e.Cancel = args.Cancel;
        }

        public void CloseSession()
        {
            _twainDevice.CloseSession();
        }

        public List<string> GetDataSourceCollection()
        {
            // Each call disposes the previous collection and lists the sources again, so indexes
            // refer to the newest list.
            _collection?.Dispose();
            _collection = new Drarivan.TwainProSdk.DataSourceCollection(_twainDevice);
            var result = new List<string>();
            for (var i = 0; i < _collection.Count; i++)
            {
                result.Add(_collection[i]);
            }

            return result;
        }

        public int GetDataSourceCollectionCurrent()
        {
            // Requires an earlier GetDataSourceCollection, or a ReInitialize after one, since
            // _collection is created only there.
            return _collection.Current;
        }

        public bool GetEnableExtendedCapabilities()
        {
            return _twainDevice.EnableExtendedCapabilities;
        }

        public bool GetShowUserInterface()
        {
            return _twainDevice.ShowUserInterface;
        }

        public TransferMode GetTransferMode()
        {
            // The cast keeps the numeric value, so the bridge's TransferMode values must match the
            // SDK's.
            return (TransferMode)_twainDevice.TransferMode;
        }

        public bool IsCapabilitySupported(Capability capability)
        {
            return _twainDevice.IsCapabilitySupported((Drarivan.TwainProSdk.Capability)capability);
        }

        public bool IsCapabilitySupported(AdvancedCapability capability)
        {
            return _twainDevice.IsCapabilitySupported((Drarivan.TwainProSdk.AdvancedCapability)capability);
        }

        public void OpenDataSourceManager()
        {
            _twainDevice.OpenDataSourceManager();
        }

        public void OpenSession()
        {
            _twainDevice.OpenSession();
        }

        public void SelectSource()
        {
            _twainDevice.SelectSource();
        }

        public void SetAlignment()
        {
            _twainDevice.Caption.HorizontalAlignment = Drarivan.TwainProSdk.HorizontalAlignment.Center;
            _twainDevice.Caption.VerticalAlignment = Drarivan.TwainProSdk.VerticalAlignment.Top;
        }

        public void SetCapability(CapabilityContainerOneValueFloat capability)
        {
            // The int capability code is passed straight to the SDK container, whichever bridge
            // enum it came from.
            _twainDevice.SetCapability(new Drarivan.TwainProSdk.CapabilityContainerOneValueFloat(capability.Capability)
            {
                Value = capability.Value
            });
        }

        public void SetDataSourceCollectionCurrent(int value)
        {
            _collection.Current = value;
        }

        public void SetEnableExtendedCapabilities(bool value)
        {
            _twainDevice.EnableExtendedCapabilities = value;
        }

        public void SetShowUserInterface(bool value)
        {
            _twainDevice.ShowUserInterface = value;
        }

        public void SetTransferMode(TransferMode value)
        {
            _twainDevice.TransferMode = (Drarivan.TwainProSdk.TransferMode)value;
        }

        public void StartSession()
        {
            _twainDevice.StartSession();
        }

        public void Dispose()
        {
            if (_disposed) return;
            _disposed = true;
            // Later calls do nothing until ReInitialize clears the flag.
            _twainPro?.Dispose();
            _twainDevice?.Dispose();
            _collection?.Dispose();
        }
    }
}
