using System;
using System.Windows.Forms;
using System.ComponentModel;
using Microsoft.Win32;
using System.Web.UI.WebControls;

namespace DravoTec.Designer 
{
	/// <summary>
	/// Object that contains License Info
	/// </summary>
	public class LicenseInfo {
		public String UserName;
		public String Company;
		/// <summary>
		/// ReadLicense fills only Company and UserName; Message and Serial stay null.
		/// </summary>
		public String Message;
		public String Serial;
	}
}
