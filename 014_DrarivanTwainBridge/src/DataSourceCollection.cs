/*
 * Exposes the device's data source names, which are read once at construction, so Count and the
 * indexer do not see later changes. Current reads and writes the device's selection on every
 * access.
 */
using System.Collections.Generic;

namespace DrarivanTwainBridge
{
    public class DataSourceCollection
    {
        private readonly ITwainDevice _device;
        private readonly List<string> _list;

        public DataSourceCollection(ITwainDevice device)
        {
            _device = device;
            _list = _device.GetDataSourceCollection();
        }

        public string this[int index] => _list[index];

        public int Count => _list.Count;

        public int Current
        {
            get => _device.GetDataSourceCollectionCurrent();
            set => _device.SetDataSourceCollectionCurrent(value);
        }
    }
}
