/*
 * Takes a snapshot of the TWAIN data source names when it is constructed. It asks the native
 * worker for the count, then fetches each name by index and stores them read-only. The list is
 * never refreshed afterwards. Current reads and sets the selected source by index through separate
 * native calls each time it is used.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;
using System.ComponentModel;


namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Read-only list of the available TWAIN data sources.
	/// </summary>
	public class DataSourceCollection :ReadOnlyCollectionBase, IDisposable
	{
		private int listCount;
		private nint twainDeviceId = IntPtr.Zero;
		
		public DataSourceCollection(TwainDevice twainDevice)
		{
			twainDeviceId = twainDevice.GetTwainDeviceId();
			
			
			int status = 0;
			int count = 0;

			// The count is written by the native call and sizes the array below, so a count of 0
			// yields an empty collection.
			status = WorkerImports.WorkerGetDataSourceCount(twainDeviceId, out listCount);
			if (status != Constants.SUCCESS)
			{
				ErrorHandler.HandleError(twainDeviceId, status);
			}
			string [] sourceList = new string[listCount];

			for (count = 0; count < listCount; count++)
			{
				nint tempString;
				
				status = WorkerImports.WorkerGetDataSourceList(twainDeviceId, count, out tempString);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				// Names arrive as ANSI string pointers and are converted in index order, so
				// position i holds the name the native side returned for index i.
				sourceList[count] = Marshal.PtrToStringAnsi(tempString);
			}
			InnerList.AddRange(sourceList);
		}

		[Description("Gets the element at the given index."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public string this[int index]
		{
			get 
			{
				return InnerList[index].ToString();
			}
		}
	
		public int IndexOf(string value)
		{
			return InnerList.IndexOf(value);
		}

		public bool Contains(string value)
		{
			return InnerList.Contains(value);
		}

		
		public void CopyTo(string[] array, int index)
		{
			// Same clipping as the capability collection: copying stops at the end of either this
			// list or the destination array.
			for(int lcv=0;lcv <this.Count && index+lcv < array.Length;++lcv)
				array[lcv+index] = this[lcv];
		}

		/// <summary>
		/// Returns the index of the currently selected Data Source.
		/// </summary>
		[Description("Returns the index of the currently selected Data Source."), Browsable(false), DefaultValue(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public int Current 
		{
			get 
			{
				int status = Constants.SUCCESS;
				int myCurrent = 0;
				
				status = WorkerImports.WorkerGetCurrentDataSource(twainDeviceId, out myCurrent);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				return myCurrent;
			}
			set 
			{
				int status = Constants.SUCCESS;
				int myCurrent = value;

				// Setting uses a different import from reading; the index is not range-checked
				// against this list before it is sent.
				status = WorkerImports.WorkerSetDataSource(twainDeviceId, myCurrent);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}

		/// <summary>
		/// Cleanup resources.
		/// </summary>
		public void Dispose()
		{
		}
	}
}
