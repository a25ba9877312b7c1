/*
 * Supplies the design-time drop-down that picks a Chart for a component. DropDownEditor gets the
 * forms editor service from the host and builds a BasicList over the edited component. It opens
 * the drop-down only if ShowDropDown put at least one Chart into the list. ShowDropDown has to run
 * first, because it fills the list, stores the incoming value and attaches the selection handler.
 * Picking an entry closes the drop-down, and GetSelectedValue then returns the chosen chart or the
 * original value.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace DravoTec.WinForms.Internal
{
	#region DropDownEditor
	public sealed class DropDownEditor : UITypeEditor
    {
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value) 
		{
			// All three are needed, since context.Instance becomes the BasicList's designer object
			// and the components of its site container are listed.
			if (context != null && context.Instance != null && provider != null) 
			{
                IWindowsFormsEditorService svc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
				if (svc != null) 
				{
                    BasicList bl = new BasicList((IComponent)context.Instance);
					// When no chart is listed, ShowDropDown shows a warning and returns false, so
					// value comes back unchanged.
					if (bl.ShowDropDown(context, svc, value)) 
					{
						bl.Height = 80;
						bl.Visible = true;
                        // DropDownControl blocks until the drop-down closes, so the next line
                        // reads the final selection.
                        svc.DropDownControl(bl);
                        value = bl.GetSelectedValue(context, value);
                    }
                }
            }
            return value;
		}

		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			// Without an instance there is nothing to list, so the base style is used and no
			// drop-down arrow appears.
			if (context != null && context.Instance != null) 
				return UITypeEditorEditStyle.DropDown;
            return base.GetEditStyle(context);
		}
    }
    #endregion

    #region BasicList
    internal sealed class BasicList : Control
    {
        /// <summary>
        /// The value passed to ShowDropDown, which GetSelectedValue returns when nothing is
        /// selected.
        /// </summary>
        object _value;
        ListBox _listBox;
        IWindowsFormsEditorService _edSvc;
        IComponent _designerObject;

        public BasicList(IComponent designerObject)
        {
            _listBox = new ListBox();
            _listBox.Parent = this;
            _designerObject = designerObject;
            ListBoxInit();
        }

        /// <summary>
        /// Closing on the first selection change lets one click commit the choice.
        /// </summary>
        internal void HandleSelectionChanged(object sender, EventArgs e) 
        {
            if (_edSvc != null) 
            {
				_edSvc.CloseDropDown();
            }
        }

        internal bool ShowDropDown(ITypeDescriptorContext context, IWindowsFormsEditorService wfes, object val) 
        {
			ListBox.ObjectCollection items = _listBox.Items;
			// The designer object must be sited in a container.
			ComponentCollection comps = _designerObject.Site.Container.Components;
			string targetType = typeof(DravoTec.WinForms.Chart).FullName;
			bool hasTarget = false;
            foreach (object obj in comps)
            {
                if (obj is DravoTec.WinForms.Chart)
                {
                    items.Add(obj);
                }
                else if (obj.GetType().FullName == targetType) 
                {
                    hasTarget = true;
                }
            }

			int idx = -1;
			_value = val;
			int y = 0;
			foreach (object obj in items)
			{
				// This is a reference comparison. The designer's default text string never
				// matches, so idx stays -1 and nothing is preselected.
				if (obj == _value) 
				{
					idx = y;
				}
				y++;
			}
			// The preselection happens before the handler is attached, so it does not close the
			// drop-down.
			_listBox.SelectedIndex = idx;

			if (_listBox.Items.Count != 0)
			{
				_edSvc = wfes;
				_listBox.SelectedIndexChanged += new EventHandler(HandleSelectionChanged);
				return true;
			}
			LinkedExtensionDesigner.ShowChartWarning(hasTarget);
            return false;
        }

        internal object GetSelectedValue(ITypeDescriptorContext context, object value) 
        {
			object myVal = value;

			if (_listBox.SelectedIndex != -1) 
            {
                myVal = _listBox.SelectedItem;
            }
			else 
			{
				myVal = _value;
			}
			return myVal;
        }
		
        void ListBoxInit()
        {
            this._listBox.Visible = true;
            this._listBox.Dock = DockStyle.Fill;
			this._listBox.IntegralHeight = false;
            this._listBox.BorderStyle = BorderStyle.None;
            this._listBox.Sorted = false;
        }
    }
    #endregion
}
