/*
 * Holds FTP proxy and credential settings as framework objects and mirrors them into three plain
 * strings that the internal getters hand out. FillData recomputes those strings once at
 * construction and again whenever either object is replaced.
 */
using System;
using System.ComponentModel;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Proxy and credential settings used for FTP transfers.
	/// </summary>
	
	public class FtpOptions
	{
		private string myUserName = "";
		private string myPassword = "";
		private string myProxy = "";
		private System.Net.NetworkCredential _networkCredentials = new System.Net.NetworkCredential();
		private System.Net.WebProxy _proxySettings = new System.Net.WebProxy();
		
		internal FtpOptions()
		{
			FillData();
		}

		private void FillData()
		{
			// A new WebProxy has no Address, so the proxy string starts empty; a null
			// ProxySettings also yields an empty string.
			System.Uri ru = _proxySettings != null ? _proxySettings.Address : null;
			if (ru != null)
			{
				// Uri.Authority gives the host, plus the port only when it differs from the
				// scheme's default.
				myProxy = ru.Authority;
			}
			else
			{
				myProxy = String.Empty;
			}

			if (_networkCredentials != null)
			{
				// Copied at this moment; changing the UserName or Password of the returned
				// NetworkCredential in place does not update these strings until a setter runs.
				myUserName = _networkCredentials.UserName;
				myPassword = _networkCredentials.Password;
			}
			else
			{
				myUserName = String.Empty;
				myPassword = String.Empty;
			}
		}
		
		/// <summary>
		/// Gets or sets the proxy server name or ID.
		/// </summary>
		[Description("Gets or sets the proxy server name or ID."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public System.Net.WebProxy ProxySettings 
		{
			get 
			{
				return _proxySettings;
			}
			set 
			{
				_proxySettings = value;
				FillData();
			}
		}
		
		/// <summary>
		/// Gets or sets credentials for password based authentication.
		/// </summary>
		[Description("Gets or sets credentials for password based authentication."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public System.Net.NetworkCredential NetworkCredentials 
		{
			get 
			{
				return _networkCredentials;
			}
			set
			{
				_networkCredentials = value;
				FillData();
			}
		}

		internal string GetUserName()
		{
			return myUserName;
		}

		internal string GetPassword()
		{
			return myPassword;
		}

		internal string GetProxy()
		{
			return myProxy;
		}
	}
}
