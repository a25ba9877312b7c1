/*
 * PropertyGridEx is a property grid that supplies its own IUIService. Its constructor uses
 * reflection to point the internal grid view's service provider at a PropertyGridUiService. That
 * service answers IUIService requests itself and sends every other request back to the grid. The
 * service shows no UI at all: dialogs return Cancel, messages return None, editor and tool-window
 * queries return false, and errors are ignored.
 */
using System;
using System.Windows.Forms;
using System.Reflection;
using Microsoft.Win32;
using System.Collections;
using System.ComponentModel;

namespace DravoTec.WinForms.Financial
{
	[ToolboxItem(false)]
	public class PropertyGridEx : PropertyGrid
	{
		private PropertyGridUiService uiService;

		public PropertyGridEx()
		{
			uiService = new PropertyGridUiService(this);
			Type t = typeof(PropertyGrid);
			// If either private field is not found, the lookup returns null, nothing is replaced,
			// and the grid view keeps its default provider.
			FieldInfo fieldInfo = t.GetField("gridView", BindingFlags.NonPublic | BindingFlags.Instance);
			if (fieldInfo != null)
			{
				object gridView = fieldInfo.GetValue(this);
				BindingFlags bf = BindingFlags.NonPublic | BindingFlags.Instance;
				FieldInfo viewFieldInfo = fieldInfo.FieldType.GetField("serviceProvider", bf);
				if (viewFieldInfo != null && gridView != null)
                    viewFieldInfo.SetValue(gridView, uiService);
			}
		}

		protected override object GetService(Type service)
		{
			return GetServiceInternal(service);
		}

		public object GetServiceInternal(Type service)
		{
			// Other service types go to the base grid rather than back through uiService, so a
			// request routed here from the view cannot loop.
			if (service == typeof(System.Windows.Forms.Design.IUIService))
				return uiService;
			else
				return base.GetService(service);
		}
	}

	internal class PropertyGridUiService : IServiceProvider, System.Windows.Forms.Design.IUIService
	{
		protected PropertyGridEx Owner;

		public PropertyGridUiService(PropertyGridEx grid)
		{
			this.Owner = grid;
		}

		public object GetService(Type service)
		{
			return Owner.GetServiceInternal(service);
		}

		#region IUIService Members
		public DialogResult ShowDialog(Form form)
		{
			return DialogResult.Cancel;
		}

		public DialogResult ShowMessage(string message, string caption, MessageBoxButtons buttons)
		{
			return DialogResult.None;
		}

		void System.Windows.Forms.Design.IUIService.ShowMessage(string message, string caption)
		{
		}
		void System.Windows.Forms.Design.IUIService.ShowMessage(string message)
		{
		}

		public bool ShowComponentEditor(object component, IWin32Window parent)
		{
			return false;
		}

		/// <summary>
		/// Returns null, so callers asking for UI styles get no dictionary.
		/// </summary>
		System.Collections.IDictionary System.Windows.Forms.Design.IUIService.Styles
		{
			get { return null; }
		}

		public bool ShowToolWindow(Guid toolWindow)
		{
			return false;
		}

		public IWin32Window GetDialogOwnerWindow()
		{
			return null;
		}

		public bool CanShowComponentEditor(object component)
		{
			return false;
		}

		public void ShowError(Exception ex, string message)
		{
		}
		void System.Windows.Forms.Design.IUIService.ShowError(Exception ex)
		{
		}
		void System.Windows.Forms.Design.IUIService.ShowError(string message)
		{
		}

		public void SetUIDirty()
		{
		}
		#endregion
	}
}
