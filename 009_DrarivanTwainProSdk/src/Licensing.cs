/*
 * Wraps the licensing calls of the native worker for one workspace handle. The two unlock methods
 * pass their codes straight through, and EvaluationMode maps the native mode number to the enum.
 */
using System;
using System.ComponentModel;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Unlocking and evaluation mode of the component.
	/// </summary>
	public class Licensing :IDisposable
	{
		nint workspace=IntPtr.Zero;
        public Licensing(nint pWorkId )
		{
           workspace = pWorkId;
		}
        public void UnlockWeb(string code)
        {
	        // Any value the import returns is not examined here, so this method reports nothing
	        // back to the caller.
	        WorkerImports.WorkerUnlockWeb( workspace, code );
        }
        public  void UnlockRuntime(int code1, int code2, int code3, int code4)
	    { 
	        // The four integers are forwarded in the order given, with no checks on the managed
	        // side.
	        WorkerImports.WorkerUnlockRuntime( workspace, code1, code2, code3, code4);
		}
	
		/// <summary>
		/// Indicates the way in which this component is limited in evaluation mode.
		/// </summary>
		[Description("Indicates the way in which this component is limited in evaluation mode."), Browsable(false), DefaultValue(Drarivan.TwainProSdk.EvaluationMode.Automatic), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public EvaluationMode EvaluationMode
		{
			get
			{
				EvaluationMode mode = EvaluationMode.Automatic;
				int twainEvaluationMode;
				
				int status = WorkerImports.WorkerGetEvaluationMode(workspace, out twainEvaluationMode);
				if (status != 0)
				{
					ErrorHandler.HandleError(workspace, status);
				}

				// Only 0 and 1 are mapped; any other number falls through and the getter reports
				// Automatic.
				switch (twainEvaluationMode)
				{
					case 0:
						mode = EvaluationMode.Automatic;
						break;
					case 1:
						mode = EvaluationMode.Timeout;
						break;
				}
				return mode;
			}
			set
			{
				// The setter sends the enum's underlying number and, unlike the getter, reads back
				// no status.
				WorkerImports.WorkerSetEvaluationMode(workspace, (int)value);
			}
		}

        public void Dispose()
		{
		}
	
	}
}
