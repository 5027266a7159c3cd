using System;
using System.Collections.Generic;

namespace DrarivanTwainBridge
{
    /// <summary>
    /// ITwainDevice interface defines the JSON TWAIN device functions.
    /// </summary>
    public interface ITwainDevice : System.IDisposable
    {
        /// <summary>
        /// Reinitializes the TWAIN device.
        /// </summary>
        void ReInitialize();

        /// <summary>
        /// Event that is fired when an image has been scanned.
        /// </summary>
        event EventHandler<ScannedEventArgs> Scanned;

        /// <summary>
        /// Gets or sets a value indicating whether to show the user interface.
        /// </summary>
        bool ShowUserInterface { get; set; }

        /// <summary>
        /// Gets or sets a value indicating whether to enable extended capabilities.
        /// </summary>
        bool EnableExtendedCapabilities { get; set; }

        /// <summary>
        /// Gets or sets the transfer mode.
        /// </summary>
        TransferMode TransferMode { get; set; }

        /// <summary>
        /// Gets the value of the Show UI property.
        /// </summary>
        bool GetShowUserInterface();

        /// <summary>
        /// Sets the value of the Show UI property.
        /// </summary>
        /// <param name="value">True to show the user interface; otherwise false.</param>
        void SetShowUserInterface(bool value);

        /// <summary>
        /// Get Enable Extended Capabilities property.
        /// </summary>
        bool GetEnableExtendedCapabilities();

        /// <summary>
        /// Sets the same setting exposed by the EnableExtendedCapabilities property, so both routes
        /// should stay in agreement.
        /// </summary>
        void SetEnableExtendedCapabilities(bool value);

        /// <summary>
        /// Gets Transfer Mode property.
        /// </summary>
        TransferMode GetTransferMode();

        /// <summary>
        /// Only 0 (native) and 2 (memory) are named, so a value cast from another integer, such as
        /// 1, is not a defined TransferMode. This method and the TransferMode property set the same
        /// setting.
        /// </summary>
        void SetTransferMode(TransferMode value);

        /// <summary>
        /// Gets the source collection.
        /// </summary>
        List<string> GetDataSourceCollection();

        /// <summary>
        /// Gets the current data source.
        /// </summary>
        int GetDataSourceCollectionCurrent();

        /// <summary>
        /// Sets the current data source.
        /// </summary>
        void SetDataSourceCollectionCurrent(int value);

        /// <summary>
        /// Determine if TWAIN source supports specific capability.
        /// </summary>
        bool IsCapabilitySupported(Capability capability);

        /// <summary>
        /// Determine if TWAIN source supports specific capability.
        /// </summary>
        bool IsCapabilitySupported(AdvancedCapability capability);

        /// <summary>
        /// Set a TWAIN source's capability.
        /// </summary>
        void SetCapability(CapabilityContainerOneValueFloat capability);

        /// <summary>
        /// Opens the select source dialog.
        /// </summary>
        void SelectSource();

        /// <summary>
        /// Opens the data source manager.
        /// </summary>
        void OpenDataSourceManager();

        /// <summary>
        /// Closes the data source.
        /// </summary>
        void CloseSession();

        /// <summary>
        /// Start data source session.
        /// </summary>
        void StartSession();

        /// <summary>
        /// Opens the data source session.
        /// </summary>
        void OpenSession();

        /// <summary>
        /// Sets the alignment, landscape or portrait.
        /// </summary>
        void SetAlignment();
    }
}
