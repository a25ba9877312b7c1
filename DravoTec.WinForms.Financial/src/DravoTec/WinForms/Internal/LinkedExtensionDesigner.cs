/*
 * Designer for extension components that link to a Chart, exposing its own Chart property edited
 * with DropDownEditor. PreFilterProperties puts that property into the component's property list
 * and hides the rest while nothing is linked. The property setter writes the chart into the
 * component's ILinkedExtension.Chart, reports the change and makes the chart's designer refresh
 * its action list. Initialize stores the component and subscribes to ComponentRemoving so the link
 * is cleared when either side is removed. CreateComponentsCore is a static helper that creates a
 * Chart and an extension together and links them.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Reflection;
using System.Windows.Forms;
using System.Drawing.Design;
using DravoTec.WinForms.Internal;


namespace DravoTec.WinForms.Internal 
{
    public class LinkedExtensionDesigner : ComponentDesigner 
    {
        #region Fields
        const string targetPropertyName = "Chart";
        const string defaultTextValue = "Select a Chart";
        IComponent component;
		/// <summary>
		/// When true, an unlinked extension shows only the Chart property plus the base entries
		/// kept at the next step.
		/// </summary>
		internal bool filterBaseProperties = true;
        #endregion

        #region Constructor
        public LinkedExtensionDesigner() 
        {
        }
        #endregion

        #region PreFilterProperties
        protected override void PreFilterProperties(IDictionary properties) {
            base.PreFilterAttributes(properties);

			if (filterBaseProperties) 
			{
				// These are captured before the Clear below so they survive it. A key that is
				// absent yields null and is skipped by the loop.
				PropertyDescriptor[] allProps = {
                                         (PropertyDescriptor)properties["Name"],
                                         (PropertyDescriptor)properties["DynamicProperties"],
                                         (PropertyDescriptor)properties["ID"],
                                         (PropertyDescriptor)properties["EnableViewState"]
                                     };

				ILinkedExtension extension = component as ILinkedExtension;
				// Until a chart is linked, every other property is hidden.
				if (extension == null || extension.Chart == null) 
				{
					properties.Clear() ;          
				}
				// Find runs over this designer's own properties, so the grid edits the designer's
				// Chart property declared below, not the component's.
				properties[targetPropertyName] = TypeDescriptor.GetProperties(this).Find(targetPropertyName, false);
				foreach(PropertyDescriptor descriptor in allProps)
					if (descriptor != null)
						properties[descriptor.Name] = descriptor;
			}
			else 
			{
				properties[targetPropertyName] = TypeDescriptor.GetProperties(this).Find(targetPropertyName, false);
			}
        }
        #endregion

        #region Initialize
        public override void Initialize(IComponent component) {
            base.Initialize(component);
            IComponentChangeService changeService = (IComponentChangeService)GetService(typeof(IComponentChangeService));

            if(changeService != null) {
                changeService.ComponentRemoving += new ComponentEventHandler(OnCompRemoving) ;
            }
            this.component = component;
        }

        void OnCompRemoving(object sender, ComponentEventArgs e) {
			// Chart = null passes a non-string, so the setter's else branch assigns null and
			// InitOtherDesigner returns early. Removing a new delegate works because delegate
			// equality compares target and method.
			if ((e.Component == this.component)
				|| (e.Component == this.Chart)) {
				Chart = null;
				IComponentChangeService changeService = (IComponentChangeService)GetService(typeof(IComponentChangeService));
				if (changeService != null) {
					changeService.ComponentRemoving -= new ComponentEventHandler(OnCompRemoving) ;
				}
			}
        }
        #endregion		

		/// <summary>
		/// While nothing is linked the getter returns the same text as DefaultValue, so the grid
		/// treats it as the default.
		/// </summary>
		[DefaultValue(defaultTextValue), Editor(typeof(DropDownEditor), typeof(UITypeEditor))]
        public object Chart {
            get {
                ILinkedExtension extension = component as ILinkedExtension;
				object s;
                if(extension != null) {
                    DravoTec.WinForms.Chart chart = extension.Chart;
					if (chart == null) 
					{
						return defaultTextValue;
					}
					s = chart;
                }
                else {
					s = defaultTextValue;
                }
				return s;
            }
            set 
			{
				ILinkedExtension extension = component as ILinkedExtension;
				if (extension == null)
				{
					ShowChartWarning(true);
					return;
				}

                IComponentChangeService cc = null;
                cc = (IComponentChangeService)component.Site.GetService(typeof(IComponentChangeService));
				// A string means the default text was picked. Refreshing before clearing in this
				// branch, and after setting in the other, lets the refresh reach the chart being
				// unlinked or the one newly linked.
				if (value is string)
				{
					InitOtherDesigner();
					extension.Chart = null;
				}
				else
				{
					extension.Chart = value as DravoTec.WinForms.Chart;
					InitOtherDesigner();
				}

				if (cc != null) 
				{
					// Null member and values report a general change on the component.
					cc.OnComponentChanged(this.component, null, null, null);
				}
                // Refreshing makes the grid filter the properties again, so linking or clearing
                // switches the hiding on or off.
                TypeDescriptor.Refresh(component) ;
			}
        }

		void InitOtherDesigner() 
		{
			Chart chart = null;
			ILinkedExtension extension = null;
			IDesignerHost designerHost = null;
			IComponent chartComponent = null;
			IDesigner chartDesigner = null;
			
			extension = component as ILinkedExtension;
			if (extension == null)
				return;
			chart = extension.Chart;
			if (chart == null)
				return;
			chartComponent = chart;
			if (chartComponent == null)
				return;
			designerHost = ((IComponent)chart).Site.GetService(typeof(IDesignerHost)) as IDesignerHost;
			if (designerHost == null)
				return;
			chartDesigner = designerHost.GetDesigner(chartComponent);
			if (chartDesigner == null)
				return;
			// The chart designer's RefreshActionList method is called by name through reflection,
			// with no arguments.
			chartDesigner.GetType().InvokeMember("RefreshActionList", BindingFlags.InvokeMethod, null, chartDesigner, new object[0] {});
		}

		#region ShowChartWarning
		/// <summary>
		/// true means a chart-type component exists but cannot be attached. false means none was
		/// found.
		/// </summary>
		internal static void ShowChartWarning(bool hasChart) 
		{
			if (hasChart)
			{
                MessageBox.Show("A chart was found in your form but the extension can not attach to it.\n"+
					"Please close the project, re-open it and set the Chart property for this extension using the Property Editor.",
					"Warning ...", MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}
			else 
		    {
				MessageBox.Show("No chart was found in your form.\nPlease drop a Chart from the Toolbox in order to use this extension at design-time.",
					"Warning ...", MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}
		}
		#endregion

		#region CreateComponentsCore
		public static IComponent[] CreateComponentsCore(IDesignerHost host, Type extensionType) 
		{
			IComponent chartObject, extensionObject;

			ITypeResolutionService ser = (ITypeResolutionService)host.GetService(typeof(ITypeResolutionService));
			if (ser != null) 
			{
				// Adds references to the chart assembly, its ".Adornments" companion and the
				// extension's assembly. Any failure is swallowed and creation goes on.
				try 
				{
					ser.ReferenceAssembly(typeof(DravoTec.WinForms.Chart).Assembly.GetName());
					string assemblyName = typeof(DravoTec.WinForms.Chart).Assembly.GetName().Name;
					Assembly extensionAssembly = Assembly.Load(assemblyName + ".Adornments");
					ser.ReferenceAssembly(extensionAssembly.GetName());
					ser.ReferenceAssembly(extensionType.Assembly.GetName());
				}
				catch (Exception) 
				{
				}
			}

			// Types are resolved through the service, so the instances come from the assemblies
			// the project references.
			Type chartType = ser.GetType(typeof(DravoTec.WinForms.Chart).FullName);
			chartObject = (IComponent)chartType.GetConstructor(Type.EmptyTypes).Invoke(null);
			extensionType = ser.GetType(extensionType.FullName);
			extensionObject = (IComponent)extensionType.GetConstructor(Type.EmptyTypes).Invoke(null); 

			try 
			{
				// The property is set by name through reflection. On failure the attach warning is
				// shown and both components are still added.
				extensionType.InvokeMember(targetPropertyName, BindingFlags.SetProperty, null, extensionObject, new object[] {chartObject});
			}
			catch 
			{
				LinkedExtensionDesigner.ShowChartWarning(true);
			}

			if (host.Container != null) 
			{
				host.Container.Add(chartObject);
				host.Container.Add(extensionObject);
			}
			// The returned order is always the chart, then the extension.
			IComponent[] components = new IComponent[2];
			components[0] = chartObject;
			components[1] = extensionObject;
			return components;
		}
		#endregion
	}
}
