namespace Drarivan.NotateXpressSdk
{
	using System;

	/// <summary>
	/// Options for saving annotations with an image.
	/// </summary>
	public class SaveOptions
	{
		/// <summary>
		/// Saving all layers and user data defaults to true; every other option starts at its
		/// type's default (false, null, or the enum's zero).
		/// </summary>
		private bool lclAllLayers = true;
		private bool lclSaveUserData = true;
		/// <summary>
		/// Left at the enum's zero value unless set.
		/// </summary>
		private AnnotationType lclAnnotationType;
		private bool lclPreserveWangLayers;
		/// <summary>
		/// Null until assigned.
		/// </summary>
		private Layer lclLayers;
		/// <summary>
		/// Only applies when annotations are saved as XML.
		/// </summary>
		private Mapping lclMapping;

        /// <summary>
        /// Type of annotation to save with the image.
        /// </summary>
        public AnnotationType AnnType
        {
            // Plain storage with no validation; the options are read by whatever performs the
            // save.
            get { return lclAnnotationType; }
            set { lclAnnotationType = value; }
        }

        /// <summary> Whether or not to keep existing annotation layers within an image. </summary>
        public bool PreserveWangLayers
        {
            get { return lclPreserveWangLayers; }
            set { lclPreserveWangLayers = value; }
        }

        /// <summary> Whether or not to save all annotation layers in an image. </summary>
        public bool AllLayers
        {
            // Starts true.
            get { return lclAllLayers; }
            set { lclAllLayers = value; }
        }

        /// <summary>
        /// Layer to save the annotations to.
        /// </summary>
        public Layer SaveLayer
        {
            // Null unless assigned.
            get { return lclLayers; }
            set { lclLayers = value; }
        }

        /// <summary>
        /// Mapping method when saving annotations into XML format.
        /// </summary>
        public Mapping Mapping
        {
            get { return lclMapping; }
            set { lclMapping = value; }
        }

        /// <summary>
        /// Whether or not to store the user specified data with the image.
        /// </summary>
        public bool SaveUserData
        {
            // Starts true.
            get { return lclSaveUserData; }
            set { lclSaveUserData = value; }
        }
	}
}
