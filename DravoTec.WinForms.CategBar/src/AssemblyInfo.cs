using System;
using System.Runtime.InteropServices;
[assembly: System.Resources.NeutralResourcesLanguage("en-us")]
[assembly: ComVisible(false)]
[assembly: System.CLSCompliant(true)]
[assembly: System.Security.SecurityRules(System.Security.SecurityRuleSet.Level1)]
namespace DravoTec.WinForms.CategBar
{
	public delegate void CategoryEventHandler(object sender, CategoryEventArgs e);
	public delegate void CategoryPaintEventHandler(object sender, CategoryPaintEventArgs e);

}
