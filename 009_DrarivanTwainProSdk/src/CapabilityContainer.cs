/*
 * Defines the managed shapes a negotiated TWAIN capability can take: a single float or string
 * value, an array of values, an enumeration with current and default values, and a range with
 * minimum, maximum, step and default. Every container stores the capability ID as an int plus a
 * flag recording whether it was built from an int or AdvancedCapability, as opposed to the
 * Capability enum. Internal initializers let the negotiating code size collections and fill values
 * that callers can only read. The enumeration initializers read the flag back, so the value
 * objects they create carry the same kind of ID as their container.
 */
using System;
using System.ComponentModel;
using System.Collections;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Base container for a negotiated TWAIN capability.
	/// </summary>
	public class CapabilityContainer
	{
		/// <summary>
		/// Capability ID kept as a plain int whichever constructor set it; the public setter can
		/// replace it later without updating the advanced flag.
		/// </summary>
		private int myCapability; 
		/// <summary>
		/// True when built from an int or AdvancedCapability, false only when built from the
		/// Capability enum.
		/// </summary>
		private bool usingAdvancedCap;
		
		/// <summary>
		/// A raw int is always treated as advanced, so a standard ID passed as an int still sets
		/// the flag to true.
		/// </summary>
		internal  CapabilityContainer(int Capability)
		{
			usingAdvancedCap = true;
			myCapability = Capability;
		}

		internal CapabilityContainer(Capability Capability)
		{
			usingAdvancedCap = false;
			myCapability = (int)Capability;
		}
		
		internal CapabilityContainer(AdvancedCapability Capability)
		{
			usingAdvancedCap = true;
			myCapability = (int)Capability;
		}

		/// <summary>
		/// Specifies which TWAIN capability to negotiate.
		/// </summary>
		[Description("Specifies which TWAIN capability to negotiate."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public int Capability
		{
			get {return myCapability;}
			set {myCapability = value;}
		}

		/// <summary>
		/// Internal only; CapabilityContainerEnum calls it to decide which constructor to use for
		/// the value objects it creates.
		/// </summary>
		internal bool IsUsingAdvancedCap()
		{
			return usingAdvancedCap;
		}
	}
	
	/// <summary>
	/// Capability container holding an array of values.
	/// </summary>
	public class CapabilityContainerArray : CapabilityContainer
	{
		/// <summary>
		/// Stays null until Initialize runs, so Values returns null before then.
		/// </summary>
		internal CapabilityContainerOneValueCollection oneValueCollection;
		public CapabilityContainerArray(int Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerArray(Capability Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerArray(AdvancedCapability Capability)
			:base(Capability)
		{
		}

		/// <summary>
		/// Collection of Values
		/// </summary>
		[Browsable(false)]
		public CapabilityContainerOneValueCollection Values
		{
			get {return oneValueCollection;}
		}

		/// <summary>
		/// Replaces any earlier collection with a new empty one; numberOfItems is only recorded in
		/// valueCount and no items are added, so they have to be added separately.
		/// </summary>
		internal void Initialize(int numberOfItems)
		{
			oneValueCollection = new CapabilityContainerOneValueCollection(numberOfItems);
		}
	}

	/// <summary>
	/// Capability container holding an enumeration of values with a current and default value.
	/// </summary>
	public class CapabilityContainerEnum : CapabilityContainer
	{
		/// <summary>
		/// Null until InitializeCollection runs; as with the array container, the new collection
		/// starts empty.
		/// </summary>
		internal CapabilityContainerOneValueCollection oneValueCollection;
		
		/// <summary>
		/// Current and default are both null until an InitializeProperties overload or the
		/// CurrentValue setter assigns them.
		/// </summary>
		private CapabilityContainerOneValue myValue;
		private CapabilityContainerOneValue myDefault;

		public CapabilityContainerEnum(int Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerEnum(Capability Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerEnum(AdvancedCapability Capability)
			:base(Capability)
		{
		}

		/// <summary>
		/// Collection of Values
		/// </summary>
		[Browsable(false)]
		public CapabilityContainerOneValueCollection Values
		{
			get {return oneValueCollection;}
		}

		/// <summary>
		/// The default capability value.
		/// </summary>
		[Description("The default capability value."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CapabilityContainerOneValue DefaultValue
		{
			get {return myDefault;}
		}

		internal void InitializeCollection(int numberOfItems)
		{
			oneValueCollection = new CapabilityContainerOneValueCollection(numberOfItems);
		}

		/// <summary>
		/// Builds fresh string value objects for current and default, discarding any earlier pair.
		/// The flag picks the constructor: an advanced container uses the int constructor, which
		/// marks the value as advanced too, while otherwise the ID is cast back to Capability,
		/// which keeps the flag false. Example: a container built from the Capability enum yields
		/// values whose IsUsingAdvancedCap returns false.
		/// </summary>
		internal void InitializeProperties(string theValue, string theDefault)
		{
			myValue = IsUsingAdvancedCap() ? new CapabilityContainerOneValueString(this.Capability) : new CapabilityContainerOneValueString((Capability)this.Capability);
			myDefault = IsUsingAdvancedCap() ? new CapabilityContainerOneValueString(this.Capability) : new CapabilityContainerOneValueString((Capability)this.Capability);
			((CapabilityContainerOneValueString)myValue).Value = theValue;
			((CapabilityContainerOneValueString)myDefault).Value = theDefault;
		}

		/// <summary>
		/// Float counterpart of the string overload, with the same flag-driven choice of
		/// constructor for both new values.
		/// </summary>
		internal void InitializeProperties(float theValue, float theDefault)
		{
			myValue = IsUsingAdvancedCap() ? new CapabilityContainerOneValueFloat(this.Capability) : new CapabilityContainerOneValueFloat((Capability)this.Capability);
			myDefault = IsUsingAdvancedCap() ? new CapabilityContainerOneValueFloat(this.Capability) : new CapabilityContainerOneValueFloat((Capability)this.Capability);
			((CapabilityContainerOneValueFloat)myValue).Value = theValue;
			((CapabilityContainerOneValueFloat)myDefault).Value = theDefault;
		}

		/// <summary>
		/// The current capability value.
		/// </summary>
		[Description("The current capability value."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CapabilityContainerOneValue CurrentValue
		{
			get {return myValue;}
			// The setter accepts any single-value type, so the current value can afterwards differ
			// in type from DefaultValue.
			set {myValue = value;}
		}

	}

			
	/// <summary>
	/// Capability container holding a single value.
	/// </summary>
	public class CapabilityContainerOneValue : CapabilityContainer
	{
		/// <summary>
		/// Internal constructors keep this base type from being created outside the assembly; the
		/// public Float and String subclasses are the types callers can construct.
		/// </summary>
		internal CapabilityContainerOneValue(int Capability)
			:base(Capability)
		{
		}

		internal CapabilityContainerOneValue(Capability Capability)
			:base(Capability)
		{
		}

		internal CapabilityContainerOneValue(AdvancedCapability Capability)
			:base(Capability)
		{
		}
	}

	
	/// <summary>
	/// Collection of single capability values.
	/// </summary>
	public class CapabilityContainerOneValueCollection : CollectionBase
	{
		/// <summary>
		/// Item count supplied at initialization; it is read-only and is not kept in step with the
		/// items actually added.
		/// </summary>
		internal readonly int valueCount;
		
		internal CapabilityContainerOneValueCollection(int numberOfItems)
		{
			valueCount = numberOfItems;
		}
		
		/// <summary>
		/// Gets the number of values in the collection.
		/// </summary>		
		[Description("Gets the number of values in the collection."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public int Count
		{
			// This reports the number of items actually stored in the collection.
			get {return List.Count;}
		}


		/// <summary>
		/// Gets or sets the element at the given index.
		/// </summary>
		[Browsable(false), Description("Gets or sets the element at the given index."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CapabilityContainerOneValue this[int index]
		{
			get 
			{
				// An index outside 0 to Count minus 1 throws ArgumentOutOfRangeException from the
				// underlying list.
				return (CapabilityContainerOneValue)this.List[index];
			}
			set 
			{
				this.List[index] = value;
			}
		}
		
		public int Add(CapabilityContainerOneValue value)
		{
			return List.Add(value);
		}

		public int IndexOf(CapabilityContainerOneValue value)
		{
			return List.IndexOf(value);
		}

		public void Insert(int index, CapabilityContainerOneValue value)
		{
			List.Insert(index, value);
		}

		public void Remove(CapabilityContainerOneValue value)
		{
			List.Remove(value);
		}

		public bool Contains(CapabilityContainerOneValue value)
		{
			return List.Contains(value);
		}

		public void CopyTo(CapabilityContainerOneValue[] array, int index)
		{
			// Copies only while both the source index and the destination slot are in range, so a
			// short array truncates the copy instead of throwing. Example: Count 5, array length
			// 4, index 2 copies items 0 and 1 into array[2] and array[3].
			for(int lcv=0;lcv <this.Count && index+lcv < array.Length;++lcv)
				array[lcv+index] = this[lcv];
		}
	}

	/// <summary>
	/// Single capability value of type float.
	/// </summary>
	public class CapabilityContainerOneValueFloat : CapabilityContainerOneValue
	{
		/// <summary>
		/// Starts at -1 until a caller or an InitializeProperties overload sets it.
		/// </summary>
		private float myValue = -1;

		public CapabilityContainerOneValueFloat(int Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerOneValueFloat(Capability Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerOneValueFloat(AdvancedCapability Capability)
			:base(Capability)
		{
		}
	
		/// <summary>
		/// The capability value.
		/// </summary>
		[Description("The capability value."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public float Value
		{
			get {return myValue;}
			set {myValue = value;}
		}

	}


	/// <summary>
	/// Single capability value of type string.
	/// </summary>
	public class CapabilityContainerOneValueString : CapabilityContainerOneValue
	{
		private string myValue = "";
		
		public CapabilityContainerOneValueString(int Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerOneValueString(Capability Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerOneValueString(AdvancedCapability Capability)
			:base(Capability)
		{
		}

		/// <summary>
		/// The capability value.
		/// </summary>
		[Description("The capability value."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Value
		{
			get {return myValue;}
			set {myValue = value;}
		}
	}

	
    /// <summary>
	/// Capability container holding a range of values.
	/// </summary>
	public class CapabilityContainerRange  : CapabilityContainer
	{
		/// <summary>
		/// All five fields start at -1; Default and Step change only through the internal
		/// SetDefault and SetStep, while Value, Minimum and Maximum are publicly settable.
		/// </summary>
		private float myValue = -1;
		private float myDefault = -1;
		private float myMin = -1;
		private float myMax = -1;
		private float myStep = -1;

		public CapabilityContainerRange(int Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerRange(Capability Capability)
			:base(Capability)
		{
		}

		public CapabilityContainerRange(AdvancedCapability Capability)
			:base(Capability)
		{
		}

		/// <summary>
		/// The capability value.
		/// </summary>
		[Description("The capability value."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public float Value
		{
			get {return myValue;}
			set {myValue = value;}
		}
	
		/// <summary>
		/// The default capability value.
		/// </summary>
		[Description("The default capability value."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public float Default
		{
			get {return myDefault;}
		}

		internal void SetDefault(float theDefault)
		{
			myDefault = theDefault;
		}

		/// <summary>
		/// The minimum capability value.
		/// </summary>
		[Description("The minimum capability value."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public float Minimum
		{
			get {return myMin;}
			set {myMin = value;}
		}

		/// <summary>
		/// The maximum capability value.
		/// </summary>
		[Description("The maximum capability value."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public float Maximum
		{
			get {return myMax;}
			set {myMax = value;}
		}

		/// <summary>
		/// The step value in a range.
		/// </summary>
		[Description("The step value in a range."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public float Step
		{
			get {return myStep;}
		}

		/// <summary>
		/// No check ties the step to Minimum or Maximum; any float is stored as given.
		/// </summary>
		internal void SetStep(float theStep)
		{
			myStep = theStep;
		}
	}
}
