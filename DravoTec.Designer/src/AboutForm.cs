using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DravoTec.Designer
{
	/// <summary>
	/// The designer's "About" box: product, version of the chart's assembly and the licensee that
	/// the design host reports.
	/// </summary>
	internal sealed class AboutForm : Form
	{
		private readonly ISFXDesignerHostService host;
		private readonly Label text;

		public AboutForm(ISFXDesignerHostService host)
		{
			this.host = host;
			text = new Label();
			text.Dock = DockStyle.Fill;
			text.Padding = new Padding(12);
			Controls.Add(text);
			Text = "About " + ProductInfo.Name;
			ClientSize = new Size(360, 140);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			MaximizeBox = false;
			MinimizeBox = false;
			ShowInTaskbar = false;
			StartPosition = FormStartPosition.CenterParent;
		}

		public void Init(IComponent component)
		{
			LicenseInfo license = host.ReadLicense();
			text.Text = string.Format("{0} {1}\n{2}\n\n{3}\n{4}", ProductInfo.Name, ProductInfo.Version,
				component == null ? null : component.GetType().Assembly.FullName, license.UserName, license.Company);
		}
	}

	/// <summary>
	/// Tells that an extension was added whose assembly reference could not be resolved or is of
	/// another build.
	/// </summary>
	internal sealed class WarnAboutReferenceProblem : Form
	{
		public WarnAboutReferenceProblem()
		{
			Label text = new Label();
			text.Dock = DockStyle.Fill;
			text.Padding = new Padding(12);
			text.Text = "One or more extensions were added, but their assembly references could not be resolved or are of another build. Check the project's references.";
			Controls.Add(text);
			Text = "Reference Problem";
			ClientSize = new Size(360, 100);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			MaximizeBox = false;
			MinimizeBox = false;
			ShowInTaskbar = false;
			StartPosition = FormStartPosition.CenterParent;
		}
	}
}
