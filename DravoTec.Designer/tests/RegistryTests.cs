using System.Drawing;
using System.Globalization;
using System.IO;
using DravoTec.WinForms.Internal;
using Microsoft.Win32;
using Xunit;

namespace DravoTec.Designer.Tests
{
	public class RegistryTests
	{
		[Fact]
		public void RegistryPersisterReadsSettingsFromTheProductKey()
		{
			using (ProductKey product = new ProductKey())
			{
				product.Key.SetValue("PathName", "/opt/dravotec");
				product.Key.SetValue("CompanyName", "Example Ltd");
				product.Key.SetValue("UserName", "Jane");
				using (RegistryKey chart = product.Key.CreateSubKey("Chart"))
				{
					chart.SetValue("Title", "Sales");
					chart.SetValue("ToolBar", "True");
					chart.SetValue("Points", 25);
					chart.SetValue("Gallery", "Pie");
					chart.SetValue("BackColor", "#c80a141e");
					using (RegistryKey axis = chart.CreateSubKey("AxisY"))
					{
						axis.SetValue("Max", 150.5.ToString(CultureInfo.CurrentCulture));
						// An object's key may name its type and the assembly that holds it.
						axis.SetValue("type", typeof(Axis).FullName);
						axis.SetValue("assembly", typeof(Axis).Assembly.FullName);
					}
				}

				ChartSettings loaded = new ChartSettings();
				IPersistBase reader = ProductInfo.ReadMachineConfiguration("Chart");
				((IPersistable)loaded).Serialize(false, reader);
				reader.Dispose();
				LicenseInfo license = ((ISFXDesignerHostService)new ELDEVEXDesignerHostEmpty()).ReadLicense();

				Assert.Equal("Sales", loaded.Title);
				Assert.True(loaded.ToolBar);
				Assert.Equal(25, loaded.Points);
				Assert.Equal(Gallery.Pie, loaded.Gallery);
				Assert.Equal(Color.FromArgb(200, 10, 20, 30), loaded.BackColor);
				Assert.Equal(150.5, loaded.AxisY.Max);
				Assert.Equal(Path.Combine("/opt/dravotec", "bin"), ProductInfo.GetSubdirectory("bin"));
				Assert.Equal("Example Ltd", license.Company);
				Assert.Equal("Jane", license.UserName);
			}
		}

		[Fact]
		public void AMissingKeyReadsAsNoSettings()
		{
			using (new ProductKey())
			{
				ChartSettings loaded = new ChartSettings();
				loaded.Title = "Kept";
				IPersistBase reader = ProductInfo.ReadMachineConfiguration("Chart");
				((IPersistable)loaded).Serialize(false, reader);

				Assert.Equal("Kept", loaded.Title);
				Assert.Equal(10, loaded.Points);
				Assert.Equal("bin", ProductInfo.GetSubdirectory("bin"));
			}
		}
	}
}
