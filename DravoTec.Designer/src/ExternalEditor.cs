/*
 * Supplies design-time drop-down editors for several properties of DravoTec components, plus a
 * collection editor. ExternalEditor picks a list control by property name, hands it the current
 * value through IExternalEditor.Init, shows it with the editor service's DropDownControl, and then
 * asks GetCurrentValue for the result, so Init must run before GetCurrentValue on the same
 * control. Each list control derives from OptionListControl, which closes the drop-down as soon as
 * the selection changes, so one click both chooses and commits. For Border and Background the
 * control returns a type name that ExternalEditor turns into a new instance; the other controls
 * return the value to store directly. CfxCollectionEditor edits collections through their Clear,
 * Add and indexer members, found by reflection on a type given at construction.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Reflection;
using System.Web.UI.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace DravoTec.Designer
{
    /// <summary>
    /// Maps the edited property's name to one of the list controls below; any other property name
    /// falls back to the base UITypeEditor, which returns the value unchanged.
    /// </summary>
    public sealed class ExternalEditor : UITypeEditor
    {
        /// <summary>
        /// A null result means the control does not implement IExternalEditor, which EditValue
        /// treats the same as having no custom editor.
        /// </summary>
        IExternalEditor GetExternalEditor(object o)
        {
            return o as IExternalEditor;
        }

        /// <summary>
        /// Without a context instance, a provider or an IWindowsFormsEditorService, the incoming
        /// value is returned untouched. DropDownControl blocks until the drop-down closes, so
        /// GetCurrentValue afterwards reads the user's final selection.
        /// </summary>
        public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            if (context != null && context.Instance != null && provider != null)
            {
                IWindowsFormsEditorService windowsFormsEditorService = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
                if (windowsFormsEditorService != null)
                {
                    PropertyDescriptor propertyDescriptor = context.PropertyDescriptor;
                    Type propertyType = propertyDescriptor.PropertyType;
                    Control control = null;
                    string propertyName = propertyDescriptor.Name;
                    string assemblyName = null;

                    // "Gallery" and "GalleryAttributes" share one control, and in both cases that
                    // control reads the instance's "Gallery" property to fill its list.
                    switch (propertyName)
                    {
                        case "Border":
                            control = new BorderEditorControl();
                            break;
                        case "Background":
                            control = new BackgroundEditorControl();
                            break;
                        case "Gallery":
                        case "GalleryAttributes":
                            control = new GalleryEditorControl();
                            break;
                        case "Palette":
                            control = new PaletteEditorControl();
                            break;
                        case "RenderFormat":
                            control = new WriterEditorControl();
                            break;
                    }

                    if (control == null)
                    {
                        return base.EditValue(context, provider, value);
                    }

                    IExternalEditor editable = GetExternalEditor(control);
                    if (editable == null)
                    {
                        return base.EditValue(context, provider, value);
                    }

                    // Init fills the list and hooks the selection handler before the drop-down is
                    // shown; showing first would present an empty list.
                    editable.Init(context, windowsFormsEditorService, value);
                    control.Visible = true;
                    windowsFormsEditorService.DropDownControl(control);
                    // The controls signal "unchanged" differently: the border and background lists
                    // return null, the gallery and palette lists return the original value, and
                    // the writer list returns its stored value when nothing is selected.
                    object newValue = editable.GetCurrentValue(context, provider, value);

                    // Only these two properties receive a type name from their control, which must
                    // be turned into a new object here.
                    if (propertyName == "Border" || propertyName == "Background")
                    {
                        // Null means the selection matches the one the list opened on, so the
                        // existing object, with its settings, is kept instead of being replaced by
                        // a fresh instance.
                        if (newValue == null)
                        {
                            newValue = value;
                        }
                        else
                        {
                            string typeName = (string)newValue;
                            IComponent component = context.Instance as IComponent;

                            string designerAssembly;
                            if (context.Instance is ICustomTypeDescriptor)
                                designerAssembly = ((ICustomTypeDescriptor)context.Instance).GetClassName();
                            else
                                designerAssembly = context.Instance.GetType().FullName;

                            // The Border and Background list controls always return type names in
                            // the WinForms namespace; the namespace segment after "DravoTec" in the
                            // edited instance's class name decides the real one. For example
                            // "DravoTec.WinForms.Adornments.ImageBorder" becomes
                            // "DravoTec.WebForms.Adornments.ImageBorder" when the segment is
                            // "WebForms".
                            string winDesignerAssembly = WizardController.ExtractNamespaceSegment("DravoTec", designerAssembly);
                            if (winDesignerAssembly != "WinForms")
                            {
                                typeName = typeName.Replace("WinForms", winDesignerAssembly);
                            }

                            // The service comes from the site of the edited component. When
                            // present, GetType resolves the name against the project's references
                            // and that assembly's full name is passed on to ResolveType.
                            ITypeResolutionService resolutionService = (ITypeResolutionService)component.Site.GetService(typeof(ITypeResolutionService));
                            // Without a type resolution service the assembly name is taken as
                            // everything before the last dot of the type name, so
                            // "DravoTec.WinForms.Adornments.SimpleBorder" gives
                            // "DravoTec.WinForms.Adornments".
                            if (resolutionService == null)
                                assemblyName = typeName.Substring(0, typeName.LastIndexOf('.'));
                            else
                                assemblyName = resolutionService.GetType(typeName).Assembly.FullName;

                            // The resolved type is built through its public parameterless
                            // constructor, so every adornment type named by the border and
                            // background lists needs one.
                            Type type = DateTimeHelper.ResolveType(typeName, assemblyName, resolutionService, component.GetType().Assembly);
                            ConstructorInfo ctor = type.GetConstructor(Type.EmptyTypes);
                            newValue = ctor.Invoke(null);
                        }
                    }

                    // For properties other than Border and Background, newValue is whatever the
                    // control returned: an enum value, a writer or palette name, or the original
                    // value.
                    value = newValue;
                }
            }
            return value;
        }

        /// <summary>
        /// Lets the user resize the drop-down beyond the height each control sets in its Init.
        /// </summary>
        public override bool IsDropDownResizable
        {
            get
            {
                return true;
            }
        }

        /// <summary>
        /// Drop-down style is offered only when there is an instance to edit, matching the instance
        /// check in EditValue.
        /// </summary>
        public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
        {
            if (context != null && context.Instance != null)
            {
                return UITypeEditorEditStyle.DropDown;
            }
            return base.GetEditStyle(context);
        }

    }

    #region External editors

    /// <summary>
    /// Base for the drop-down lists. A borderless ListBox fills the control, and initialIndex
    /// records the entry that matched the value on opening, so GetCurrentValue can tell whether the
    /// user picked something else.
    /// </summary>
    [ToolboxItem(false)]
    internal class OptionListControl : Control
    {
        protected ListBox optionsList;
        protected IWindowsFormsEditorService editorService;
        protected int initialIndex;

        public OptionListControl(bool sorted)
        {
            this.optionsList = new ListBox();
            this.optionsList.Parent = this;
            this.optionsList.Visible = true;
            this.optionsList.Dock = DockStyle.Fill;
            // Turning IntegralHeight off lets the list fill exactly the height each subclass sets,
            // instead of shrinking to whole rows.
            this.optionsList.IntegralHeight = false;
            this.optionsList.BorderStyle = BorderStyle.None;
            // Only the palette list passes true here, and its Init turns sorting off again before
            // adding items.
            this.optionsList.Sorted = sorted;
        }

        /// <summary>
        /// Closing on any selection change makes a single click commit the choice; DropDownControl
        /// then returns inside ExternalEditor.EditValue.
        /// </summary>
        internal void OnSelectionChanged(object sender, EventArgs e)
        {
            if (this.editorService != null)
            {
                this.editorService.CloseDropDown();
            }
        }

        /// <summary>
        /// Subclasses call this last in Init, after setting SelectedIndex, so assigning the
        /// starting selection does not fire the handler and close the drop-down at once. Always
        /// returns true.
        /// </summary>
        protected bool BeginEditing(ITypeDescriptorContext context, IWindowsFormsEditorService editorService, object value)
        {
            this.editorService = editorService;
            this.optionsList.SelectedIndexChanged += new EventHandler(OnSelectionChanged);
            return true;
        }
    }

    /// <summary>
    /// Offers two border kinds. Init starts on "Image Skin" when the current value's type name is
    /// ImageBorder; any other type starts on "Simple Border".
    /// </summary>
    internal sealed class BorderEditorControl : OptionListControl, IExternalEditor
    {
        public BorderEditorControl()
            : base(false)
        {
        }

        bool IExternalEditor.Init(ITypeDescriptorContext context, IWindowsFormsEditorService editorService, object value)
        {
            this.initialIndex = this.optionsList.Items.Add("Simple Border");
            int imageIndex = this.optionsList.Items.Add("Image Skin");
            if (value.GetType().Name == "ImageBorder")
            {
                this.initialIndex = imageIndex;
            }
            this.optionsList.SelectedIndex = this.initialIndex;
            this.Height = 40;

            return BeginEditing(context, editorService, value);
        }

        /// <summary>
        /// Returns null when the user kept the starting entry; otherwise returns a WinForms type
        /// name that ExternalEditor adjusts and instantiates. For example, opening on Simple Border
        /// and clicking Image Skin gives "DravoTec.WinForms.Adornments.ImageBorder".
        /// </summary>
        object IExternalEditor.GetCurrentValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            if (this.initialIndex == this.optionsList.SelectedIndex)
            {
                return null;
            }
            string selected = (string)optionsList.SelectedItem;
            if (selected == "Image Skin")
            {
                return "DravoTec.WinForms.Adornments.ImageBorder";
            }
            return "DravoTec.WinForms.Adornments.SimpleBorder";
        }
    }

    internal sealed class BackgroundEditorControl : OptionListControl, IExternalEditor
    {
        public BackgroundEditorControl()
            : base(false)
        {
        }

        /// <summary>
        /// Offers three background kinds. Each type-name check tests a different name, so at most
        /// one overrides the Solid Color default, and any other background type opens on index 0.
        /// </summary>
        bool IExternalEditor.Init(ITypeDescriptorContext context, IWindowsFormsEditorService editorService, object value)
        {
            this.initialIndex = this.optionsList.Items.Add("Solid Color");
            int index = this.optionsList.Items.Add("Gradient");
            if (value.GetType().Name == "GradientBackground")
            {
                this.initialIndex = index;
            }
            index = this.optionsList.Items.Add("Image");
            if (value.GetType().Name == "ImageBackground")
            {
                this.initialIndex = index;
            }
            this.optionsList.SelectedIndex = this.initialIndex;
            this.Height = 40;
            return BeginEditing(context, editorService, value);
        }

        /// <summary>
        /// Uses the same scheme as the border list: null for unchanged, otherwise a WinForms type
        /// name. "Solid Color" maps to SolidBackground through the final fallback.
        /// </summary>
        object IExternalEditor.GetCurrentValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            if (this.initialIndex == this.optionsList.SelectedIndex)
            {
                return null;
            }
            string selected = (string)optionsList.SelectedItem;
            if (selected == "Image")
            {
                return "DravoTec.WinForms.Adornments.ImageBackground";
            }
            else if (selected == "Gradient")
            {
                return "DravoTec.WinForms.Adornments.GradientBackground";
            }
            return "DravoTec.WinForms.Adornments.SolidBackground";
        }
    }

    /// <summary>
    /// Lists every name of the enum type of the instance's Gallery property, found by reflection,
    /// so the entries follow that enum without a hard-coded list.
    /// </summary>
    internal sealed class GalleryEditorControl : OptionListControl, IExternalEditor
    {
        public GalleryEditorControl()
            : base(false)
        {
        }

        bool IExternalEditor.Init(ITypeDescriptorContext context, IWindowsFormsEditorService editorService, object value)
        {
            object o = context.Instance;
            Type t = o.GetType();
            PropertyInfo p = t.GetProperty("Gallery");
            Type te = p.PropertyType;
            string[] names = Enum.GetNames(te);
            // The current gallery is compared by its ToString text. If no name matches,
            // initialIndex stays -1, nothing is selected, and SelectedIndex and initialIndex both
            // stay -1 unless the user clicks an entry.
            string gallery = p.GetValue(o, null).ToString();
            this.initialIndex = -1;
            foreach (string name in names)
            {
                int index = this.optionsList.Items.Add(name);
                if (name == gallery)
                {
                    this.initialIndex = index;
                }
            }
            this.optionsList.SelectedIndex = this.initialIndex;
            this.Height = 170;
            return BeginEditing(context, editorService, value);
        }

        object IExternalEditor.GetCurrentValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            // An unchanged gallery returns the original value; otherwise the selected name is
            // parsed back into the Gallery enum type.
            if (this.initialIndex == this.optionsList.SelectedIndex)
            {
                return value;
            }
            {
                // The enum type is looked up again on the same instance so the selected name can
                // be parsed back into it.
                object o = context.Instance;
                Type t = o.GetType();
                PropertyInfo p = t.GetProperty("Gallery");
                Type te = p.PropertyType;
                return Enum.Parse(te, optionsList.SelectedItem.ToString());
            }
        }
    }


    /// <summary>
    /// Lists output writers: three built-in names first, then one entry per subkey of the
    /// OutputWriters key under ProductInfo.RegistryPath in HKEY_LOCAL_MACHINE.
    /// </summary>
    internal sealed class WriterEditorControl : OptionListControl, IExternalEditor
    {
        /// <summary>
        /// Previous selected value.
        /// </summary>
        private string selectedValue;

        /// <summary>
        /// Number of predefined output writers at the top of the list.
        /// </summary>
        private int numSpecialItems = Int32.MaxValue;

        public WriterEditorControl()
            : base(false)
        {
        }

        bool IExternalEditor.Init(ITypeDescriptorContext context, IWindowsFormsEditorService editorService, object value)
        {
            // first add predefined items
            ListBox.ObjectCollection items = this.optionsList.Items;
            items.Add("Auto");
            items.Add(".NET");
            items.Add("Image");
            // With the three built-ins this sets numSpecialItems to 3, so indexes 0 to 2 are
            // built-in and index 3 onward comes from the registry.
            this.numSpecialItems = items.Count;
            // tries to find all available items
            string registryPath = string.Format(System.Globalization.CultureInfo.InvariantCulture, @"{0}\OutputWriters", ProductInfo.RegistryPath);
            // A missing key returns null, leaving only the built-in entries.
            Microsoft.Win32.RegistryKey outputWritersKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(registryPath);
            if (outputWritersKey != null)
            {
                int subKeyCount = outputWritersKey.SubKeyCount;
                string[] subKeyNames = outputWritersKey.GetSubKeyNames();
                for (int i = 0; i < subKeyCount; i++)
                    items.Add(subKeyNames[i]);
                outputWritersKey.Close();
            }


            this.initialIndex = -1;
            // The incoming value is stored so GetCurrentValue can hand it back when no row is
            // selected.
            selectedValue = (string)value;
            int subKeyId = 0;
            foreach (string name in items)
            {
                // The comparison ignores case, so a stored "auto" opens on "Auto". The first match
                // wins, and with no match initialIndex stays -1.
                if (string.Compare(name, selectedValue, true) == 0)
                {
                    this.initialIndex = subKeyId;
                    break;
                }
                subKeyId++;
            }
            this.optionsList.SelectedIndex = this.initialIndex;
            this.Height = 70;
            return BeginEditing(context, editorService, value);
        }



        object IExternalEditor.GetCurrentValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            // SelectedIndex is -1 when the stored value matched no entry and the user closed the
            // drop-down without clicking.
            int index = this.optionsList.SelectedIndex;
            if (index == -1)
            {
                return selectedValue;
            }

            string writerName = (string)this.optionsList.SelectedItem;
            // Built-in names, and calls without a provider, return the name without touching
            // project references.
            if (index < this.numSpecialItems || provider == null)
                return writerName;

            IComponent component;
            // The property can be edited from a smart-tag action list, whose Component is the
            // component that owns the value.
            if (context.Instance is DesignerActionList)
                component = ((DesignerActionList)context.Instance).Component;
            else
                component = context.Instance as IComponent;
            if (component == null)
                return writerName;

            // For a registry writer, the name is returned unchanged after its assembly has been
            // referenced.
            ITypeResolutionService resolutionService = (ITypeResolutionService)(component.Site.GetService(typeof(ITypeResolutionService)));
            // A registry writer needs its assembly referenced in the project; for example "PDF"
            // references "DravoTec.WebForms.Writer.PDF".
            resolutionService.ReferenceAssembly(new AssemblyName("DravoTec.WebForms.Writer." + writerName));
            return writerName;
        }
    }

    /// <summary>
    /// Offers a fixed list of palette names, with "Default" first. The base constructor sorts, but
    /// Init turns sorting off before adding items, so they keep the order they were added in.
    /// </summary>
    internal sealed class PaletteEditorControl : OptionListControl, IExternalEditor
    {
        public PaletteEditorControl()
            : base(true)
        {
        }

        bool IExternalEditor.Init(ITypeDescriptorContext context, IWindowsFormsEditorService editorService, object value)
        {
            this.optionsList.Sorted = false;
            System.Windows.Forms.ListBox.ObjectCollection items = this.optionsList.Items;
            items.Add("Default");
            items.Add("DravoTec6.DravoTec6");
            items.Add("DravoTec6.EarthTones");
            items.Add("DravoTec6.ModernBusiness");
            items.Add("DravoTec6.Alternate");
            items.Add("Nature.Sky");
            items.Add("Mesa.Mesa");
            items.Add("Nature.Adventure");
            items.Add("HighContrast.HighContrast");
            items.Add("DarkPastels.Pastels");
            items.Add("DarkPastels.AltPastels");
            items.Add("DravoTec5.DravoTec5");
            items.Add("Schemes.Colorful");
            items.Add("Schemes.Classic");
            items.Add("Schemes.Professional");
            items.Add("Schemes2.Autumn");
            items.Add("Schemes2.Oceanica");
            items.Add("Schemes2.Brown Sugar");
            items.Add("Schemes2.Slate");
            items.Add("Schemes3.Sand & Sky");
            items.Add("Schemes3.Rainy Day");
            items.Add("Schemes3.Snowy Pine");
            items.Add("Schemes3.Lilacs in Mist");
            items.Add("Schemes4.Mocha");
            items.Add("Schemes4.Black & Blue 1");
            // Starting at 0 means an unknown value opens on "Default". The match below is an
            // exact, case-sensitive string comparison, unlike the writer list.
            this.initialIndex = 0;
            for (int index = 0; index < items.Count; index++)
            {
                if ((string)items[index] == (string)value)
                {
                    this.initialIndex = index;
                    break;
                }
            }
            this.optionsList.SelectedIndex = this.initialIndex;
            this.Height = 160;
            return BeginEditing(context, editorService, value);
        }

        object IExternalEditor.GetCurrentValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            // Like the gallery list, and unlike the border and background lists, this returns the
            // original value rather than null when unchanged.
            if (this.initialIndex == this.optionsList.SelectedIndex)
            {
                return value;
            }
            return (string)this.optionsList.SelectedItem;
        }
    }


    /// <summary>
    /// Collection editor driven by collType, the collection type passed in. The base is given
    /// CollectionBase, while every Clear, Add and indexer call is made by reflection on collType.
    /// </summary>
    public sealed class CfxCollectionEditor : System.ComponentModel.Design.CollectionEditor
    {

        private Type collType;

        public CfxCollectionEditor(Type type) : base(typeof(System.Collections.CollectionBase))
        {
            this.collType = type;
        }

        /// <summary>
        /// Replaces the collection's contents in place: Clear, then Add for each item in dialog
        /// order, then EndEdit, then a component-changed notification so the designer registers the
        /// edit. An empty array leaves the collection empty, and the same editValue instance is
        /// returned.
        /// </summary>
        protected override object SetItems(object editValue, object[] value)
        {

            MethodInfo clearMethod = this.collType.GetMethod("Clear");
            clearMethod.Invoke(editValue, new object[0]);
            MethodInfo addMethod = this.collType.GetMethod("Add");
            // One argument array is reused for each Add call, with its single slot overwritten per
            // item.
            object[] objArray = new object[1];
            for (int index = 0; index < value.Length; ++index)
            {
                objArray[0] = value[index];
                addMethod.Invoke(editValue, objArray);
            }

            // ordering
            int lastDot = this.collType.FullName.LastIndexOf('.');
            // EndEdit is looked up on the Internal.ICollectionEditable interface in the
            // collection's namespace, so a collection in "DravoTec.WinForms" uses
            // "DravoTec.WinForms.Internal.ICollectionEditable".
            string orderTypeName = string.Format("{0}.Internal.ICollectionEditable", this.collType.FullName.Substring(0, lastDot));
            DesignerUtilities.InvokeInterfaceMethod(editValue, orderTypeName, "EndEdit", new object[0]);

            // Without a context, or when the instance is not a component, the change notification
            // is skipped.
            if (Context != null)
            {
                IComponent component = Context.Instance as IComponent;
                if (component != null)
                {
                    IComponentChangeService changeService = (IComponentChangeService)component.Site.GetService(typeof(IComponentChangeService));
                    if (changeService != null)
                    {
                        changeService.OnComponentChanged(component, Context.PropertyDescriptor, null, null);
                    }
                }
            }

            return editValue;


        }

        /// <summary>
        /// The item type is taken from the return type of the indexer getter get_Item, so the
        /// dialog creates and shows items of the collection's own element type.
        /// </summary>
        protected override Type CreateCollectionItemType()
        {
            MethodInfo getter = this.collType.GetMethod("get_Item");
            return getter.ReturnType;
        }

    }

    #endregion
}
