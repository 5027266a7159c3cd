using System;
using System.Collections;
using System.ComponentModel;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Container for one item of extended image info and its values.
	/// </summary>
	public class ExtendedImageInfoContainer
	{
		internal readonly ExtendedImageInfoContainerValueCollection valueCollection;
		internal int myExtendedImageInfo;

		internal ExtendedImageInfoContainer(int ExtendedImageInfo)
		{
			valueCollection = new ExtendedImageInfoContainerValueCollection();
			myExtendedImageInfo = ExtendedImageInfo;
		}

		/// <summary>
		/// Collection of values
		/// </summary>
		[Browsable(false)]
		public ExtendedImageInfoContainerValueCollection Values
		{
			get {return valueCollection;}
		}
		
		/// <summary>
		/// The extended image info identification				
		/// </summary>
		[Description("The extended image info identification."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public int ExtendedImageInfo
		{
			get {return myExtendedImageInfo;}
		}
	}

	/// <summary>
	/// Base type of an extended image info value.
	/// </summary>
	public class ExtendedImageInfoContainerValue
	{
		internal ExtendedImageInfoContainerValue()
		{
			
		}
	}

	/// <summary>
	/// Collection of extended image info values.
	/// </summary>
	public class ExtendedImageInfoContainerValueCollection  : CollectionBase
	{
		internal ExtendedImageInfoContainerValueCollection()
		{
		}
		
		/// <summary>
		/// Gets or sets the element at the given index.
		/// </summary>
		[Description("Gets or sets the element at the given index."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public ExtendedImageInfoContainerValue this[int index]
		{
			get 
			{
				return (ExtendedImageInfoContainerValue)this.List[index];
			}
			set 
			{
				this.List[index] = value;
			}
		}
		
		public int Add(ExtendedImageInfoContainerValue value)
		{
			return List.Add(value);
		}

		public int IndexOf(ExtendedImageInfoContainerValue value)
		{
			return List.IndexOf(value);
		}

		public void Insert(int index, ExtendedImageInfoContainerValue value)
		{
			List.Insert(index, value);
		}

		public void Remove(ExtendedImageInfoContainerValue value)
		{
			List.Remove(value);
		}

		public bool Contains(ExtendedImageInfoContainerValue value)
		{
			return List.Contains(value);
		}

		public void CopyTo(ExtendedImageInfoContainerValue[] array, int index)
		{
			// Copying stops at Count or at the end of the array, whichever comes first.
			for(int y=0;y <this.Count && index+y < array.Length;++y)
				array[y+index] = this[y];
		}
	}

	/// <summary>
	/// Extended image info value of type float.
	/// </summary>
	public class ExtendedImageInfoContainerValueFloat : ExtendedImageInfoContainerValue
	{
		/// <summary>
		/// The value -1 remains until SetValue is called. Callers outside the assembly can only
		/// read it.
		/// </summary>
		private float myValue = -1;
		
		internal ExtendedImageInfoContainerValueFloat()
		{
			
		}
	
		/// <summary>
		/// A float value of extended image info.
		/// </summary>
		[Description("A float value of extended image info."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public float Value
		{
			get {return myValue;}
		}
		
		internal void SetValue(float theValue)
		{
			myValue = theValue;
		}
	}

	/// <summary>
	/// Extended image info value of type string.
	/// </summary>
	public class ExtendedImageInfoContainerValueString : ExtendedImageInfoContainerValue
	{
		/// <summary>
		/// The value "" remains until SetValue is called. Callers outside the assembly can only
		/// read it.
		/// </summary>
		private string myValue = "";

		internal ExtendedImageInfoContainerValueString()
		{
			
		}
	 
		/// <summary>
		/// A string value of extended image info.
		/// </summary>
		[Description("A string value of extended image info."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Value
		{
			get {return myValue;}
		}

		internal void SetValue(string theValue)
		{
			myValue = theValue;
		}
	}
}
