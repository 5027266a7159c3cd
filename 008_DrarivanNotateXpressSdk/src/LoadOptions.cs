namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// Options for loading annotations with an image; the counterpart of SaveOptions.
	/// </summary>
	public class LoadOptions
	{
		/// <summary>Type of annotation to load from the image.</summary>
		public AnnotationType AnnType { get; set; }

		/// <summary>Whether or not to keep existing annotation layers within an image.</summary>
		public bool PreserveWangLayers { get; set; }

		/// <summary>Whether or not to load all annotation layers of an image.</summary>
		public bool AllLayers { get; set; } = true;

		/// <summary>Whether text of the loaded annotations is Unicode.</summary>
		public bool UnicodeMode { get; set; }

		/// <summary>Mapping method when loading annotations from XML format.</summary>
		public Mapping Mapping { get; set; }

		/// <summary>Whether or not to load the user specified data with the annotations.</summary>
		public bool LoadUserData { get; set; } = true;
	}
}
