/*
 * Answers the designer host service with fixed defaults: no data table, no type converter, no
 * assembly folder, no style flags and an unchanged wizard location. Only BasePath and ReadLicense
 * read anything, and both go through ProductInfo's machine configuration.
 */
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Drawing;
using System.Data;
using Microsoft.Win32;
using System.Windows.Forms;
using DravoTec.WinForms.Internal;

namespace DravoTec.Designer 
{
	/// <summary>
	/// Get basic information and define how the Wizard will be displayed.
	/// </summary>
	public class ELDEVEXDesignerHostEmpty: ISFXDesignerHostService 
	{
		#region ISFXDesignerHostService Members

		string ISFXDesignerHostService.BasePath 
		{
			get 
			{	
				// With a null folder nothing is appended, so this is the stored "PathName" value,
				// or an empty string when none is stored.
				return ProductInfo.GetSubdirectory(null);
			}
		}

		DataTable ISFXDesignerHostService.BuildDesignHostDataTable(object DesignerObject) 
		{ 
			return null; 
		}
		

		TypeConverter ISFXDesignerHostService.GetDataSourcesTypeConverter(out bool designer) 
		{	
			designer = false;
			return null; 
		}

		LicenseInfo ISFXDesignerHostService.ReadLicense() 
		{
			LicenseInfo info = new LicenseInfo();

			IPersistBase pers = ProductInfo.ReadMachineConfiguration(null);

			string value = null;
			// The same local is reused for both keys, so the UserName read starts from whatever
			// the CompanyName read left in it.
			pers.Serialize("CompanyName", ref value);
			info.Company = value;
			pers.Serialize("UserName", ref value);
			info.UserName = value;

			pers.Dispose();

			return info;
		}

		string ISFXDesignerHostService.AssemblyFolder { get { return null; } }
		DesignerHostStyles ISFXDesignerHostService.Style { get { return DesignerHostStyles.None; } }

		Point ISFXDesignerHostService.ModifyWizardLocation(Point point)
		{
			return point;
		}

		#endregion
	}
}
