/*
 * Carries the layer, element and changed attribute for ItemChanged handlers. The component casts
 * the worker's integer attribute code straight to NotateTrait and fills the layer and element from
 * handle and sequence lookups.
 */
using System;

namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for ItemChangedEventArgs.
    /// </summary>
    public class ItemChangedEventArgs
    {
        internal Layer lblLayer = new Layer();
        internal Element lblElement = null;
        internal NotateTrait lblAttribute;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

        public NotateTrait Attribute { get { return lblAttribute; } set { lblAttribute = value; } }

        public ItemChangedEventArgs()
		{
		}
	}
}
