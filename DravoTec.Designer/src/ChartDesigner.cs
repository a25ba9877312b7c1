/*
 * Connects a chart component to the Visual Studio design surface by supplying designer verbs, a
 * smart-tag action list, and an IChartDesignerHost implementation that wizards call back into.
 * Almost all access to the chart is late-bound reflection. GetProp and SetProp resolve dotted
 * property paths, and SetProp reports each change to the component change service only after
 * WizardController.BeginComponentChange succeeds. The Component setter must run before most other
 * members, because it captures the site services that data rendering, import and the Resource
 * Center launch depend on. The nested action list builds its items once; RefreshActionList
 * discards that list so the next GetActionLists call creates a fresh one.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Web.UI.Design;
using System.Web.UI.Design.WebControls;
using System.Windows.Forms;

namespace DravoTec.Designer
{
    /// <summary>
    /// Serves as the external designer and as the host that wizards use. It holds one component at
    /// a time, which is assigned through the Component property.
    /// </summary>
    public sealed class ChartDesigner: IExternalDesigner, IChartDesignerHost
    {
        /// <summary>
        /// Reported to wizards as the host category.
        /// </summary>
        internal const string ProductName = "DravoTec";
        
		// Fields
        private System.Diagnostics.Process m_supportProcess;
        /// <summary>
        /// Null until Component is set. RenderData then falls back to the component's own assembly,
        /// and Import skips the object-creation hook.
        /// </summary>
        private ITypeResolutionService typeResolutionService;
        private IComponent component;
        private DesignerVerbCollection verbs;
        private ComponentDesigner componentDesigner;
        private DesignerActionService designerActionService;
        private ChartDesignerActionList actionList;
        /// <summary>
        /// Never null after construction, because the constructor installs an empty host; a host
        /// service found on the site replaces it.
        /// </summary>
        private ISFXDesignerHostService eldevexDesignerHost;
        /// <summary>
        /// Copied from the host service each time ELDEVEXDesignerHost is assigned. SampleCenter
        /// builds the Resource Center path from it.
        /// </summary>
        private string basePath;
        private readonly WizardController m_WizardHandler;

		// Methods
        public ChartDesigner()
        {
            // Starts with an empty host service so eldevexDesignerHost and basePath are set before
            // a component is assigned.
            ELDEVEXDesignerHost = new ELDEVEXDesignerHostEmpty();
            // The controller receives this designer as its host. It is created and its timer
            // initialized before any component is assigned.
            m_WizardHandler = new WizardController(this);
            m_WizardHandler.InitializeTimer();
        }

		// Properties
        internal WizardController WizardHandler
        {
            get { return m_WizardHandler; }
        }
		
		/// <summary>
		/// No owner window is supplied, so wizards get null as their parent form.
		/// </summary>
		Form IChartDesignerHost.InWindow
		{
			get { return null; }
		}
		
		string IChartDesignerHost.Category
		{
			get { return ProductName; }
		}
		
		void IChartDesignerHost.NotifyExtensionsChanged() 
		{
            // Raises a component-changed notification for each extension that implements
            // IExtensionX and is an IComponent, so the design surface treats those extensions as
            // modified. Each such extension must be sited, because its Site is used to reach the
            // change service.
            IEnumerable extensions = (IEnumerable)GetProp("Extensions");
            foreach (object extension in extensions)
            {
                Type type = extension.GetType().GetInterface("IExtensionX");
                if (null != type && extension is IComponent)
                {
                    IComponent extensionComponent = extension as IComponent;
                    IComponentChangeService componentchangeservice = (IComponentChangeService)extensionComponent.Site.GetService(typeof(IComponentChangeService));
                    if (null != componentchangeservice)
                    {
                        componentchangeservice.OnComponentChanged(extensionComponent, null, null, null);
                    }
                }
            }
        }
        /// <summary>
        /// Returns the non-empty Name of every extension that exposes IExtensionX with an
        /// ExtensionInfo. For example, with three extensions where one lacks IExtensionX and one
        /// reports an empty name, the result is a one-element array. The method returns null, never
        /// an empty array, when nothing qualifies.
        /// </summary>
        string[] IChartDesignerHost.GetDataFormatList()
        {
            List<string> formatList = null;
            // The as-cast lets a missing or non-enumerable Extensions value fall through to the
            // null return.
            IEnumerable extenders = component.GetType().InvokeMember("Extensions", 
                BindingFlags.GetProperty, null, component, null) as IEnumerable;
            if (null != extenders)
            {
                formatList = new List<string>();
                foreach (object extension in extenders)
                {
                    string exporter = string.Empty;
                    Type providerInterface = extension.GetType().GetInterface("IExtensionX");
                    // ExtensionInfo is invoked through the interface type, so an explicit
                    // interface implementation is still reached.
                    object extensionInfo = ((null != providerInterface) ? providerInterface.InvokeMember("ExtensionInfo", 
                        BindingFlags.GetProperty, null, extension, new object[0]) : null);
                    if (null != extensionInfo)
                    {
                        exporter = (string)extensionInfo.GetType().InvokeMember("Name",
                            BindingFlags.GetProperty, null, extensionInfo, new object[0]);
                    }
                    if (!string.IsNullOrEmpty(exporter))
                    {
                        formatList.Add(exporter);
                    }
                }
                // An empty list is turned into null to match the no-extensions case.
                if (formatList.Count > 0)
                {
                    return formatList.ToArray();
                }
            }
            return null;
        }
        
        void IChartDesignerHost.RefreshData()
        {
            RefreshActionList();
        }
        /// <summary>
        /// Returns the starting data for the data wizard and adjusts isCrosstab. With a provider
        /// whose type is named CrosstabDataProvider, the flag is set. For Windows Forms controls,
        /// that provider is also unwrapped to its inner source. For web charts, the return value is
        /// always DataSourceID, whatever DataSource held.
        /// </summary>
        object IChartDesignerHost.ExtractData(bool isControl, ref bool isCrosstab)
        {
            object dataProvider = GetProp("DataSource");
            if (null != dataProvider && dataProvider.GetType().Name.Equals("CrosstabDataProvider"))
            {
                isCrosstab = true;
                if (isControl)
                {
                    Type type = dataProvider.GetType().GetInterface("IDataProviderEx");
                    if (null != type)
                    {
                        // The one-element array passes a single null argument to GetDataSource.
                        dataProvider = type.InvokeMember("GetDataSource",
                            BindingFlags.InvokeMethod, null, dataProvider, new object[1]); 
                    }
                }
            }
            else if ((eldevexDesignerHost.Style & DesignerHostStyles.ResetCrosstab) != 0)
            {
                isCrosstab = false;
            }
            if (!isControl)
            {
                dataProvider = GetProp("DataSourceID");
            }
            return dataProvider;
        }
                
        /// <summary>
        /// Stores the data chosen in a wizard. For crosstab data, a new provider of the platform's
        /// CrosstabDataProvider type becomes DataSource; on controls, that provider wraps the
        /// chosen source. For example, a web chart with isCrosstab false and dataSource
        /// "SqlDataSource1" ends with DataSourceID "SqlDataSource1" and DataSource null.
        /// </summary>
        void IChartDesignerHost.RenderData(IComponent target, bool isControl, string platform, object dataSource, bool isCrosstab)
        {
            // Keeps the caller's argument, because dataSource is reassigned below and the original
            // is still needed for DataSourceID.
            object value = dataSource;
            if (isCrosstab)
            {
                try
                {
                    object crosstab = null;
                    Type type = null;
                    string crosstabTypeName = "DravoTec.WinForms.DataProviders.CrosstabDataProvider";
                    if (!isControl)
                    {
                        // The web assembly's namespace differs only in the platform segment. For
                        // example, a platform of "WebForms" gives
                        // "DravoTec.WebForms.DataProviders.CrosstabDataProvider".
                        crosstabTypeName = crosstabTypeName.Replace("WinForms", platform);
                    }
                    // Resolving through the project's type service finds the type in the
                    // assemblies the project references. Without that service, only the chart's
                    // own assembly is searched.
                    if (null != typeResolutionService)
                    {
                        type = typeResolutionService.GetType(crosstabTypeName, false);
                    }
                    else
                    {
                        type = component.GetType().Assembly.GetType(crosstabTypeName);
                    }
                    if (null != type)
                    {
                        // Any exception in this block is swallowed before dataSource is
                        // reassigned, so DataSource keeps the value passed in. When the type is
                        // simply not found on the web path, crosstab stays null and DataSource
                        // becomes null.
                        ConstructorInfo con = type.GetConstructor(Type.EmptyTypes);
                        crosstab = con.Invoke(null);
                    }
                    if (isControl)
                    {
                        PropertyInfo pi = crosstab.GetType().GetProperty("DataSource");
                        if (pi != null)
                        {
                            pi.SetValue(crosstab, dataSource, null);
                        }
                    }
                    dataSource = crosstab;
                }
                catch
                {
                }
            }
            else if (!isControl)
            {
                dataSource = null;
            }
            // Web charts record the wizard's selection by ID, in addition to the DataSource
            // assignment that follows.
            if (!isControl)
            {
                SetProp("DataSourceID", value);
            }
            SetProp("DataSource", dataSource);
            // Rebuilds the smart-tag list so data-related items reflect the new source.
            RefreshActionList();
        }
        void IChartDesignerHost.RenderSample(IComponent target, string fileName)
        {
            // The dotted path makes SetProp read RandomData and then set its File property.
            SetProp("RandomData.File", fileName);
        }
        void IChartDesignerHost.CreateObject(object sender, EventArgs e)
        {
            CreateObject(sender, e);
        }
        string IChartDesignerHost.ExtractSample(IComponent target, Type type)
        {
            return ((string)GetProp("RandomData.File"));
        }
        MemoryStream IChartDesignerHost.ExportSample(IComponent target, Type type)
        {
            return Export(target, type);
        }

        void IChartDesignerHost.ImportSample(IComponent target, Type type, MemoryStream stream)
        {
            // A null stream means there is nothing to import, so the chart is left unchanged.
            if (stream == null)
            {
                return;
            }
            Import(target, type, stream);
        }
        object IChartDesignerHost.ELDEVEXDesignerHost
        {
            get { return eldevexDesignerHost; }
        }
        
        ComponentDesigner IChartDesignerHost.Designer
        {
            get { return componentDesigner; }
        }
        IComponent IChartDesignerHost.Component
        {
            get { return component; }
        }
        IComponent IChartDesignerHost.Target
        {
            get { return component; }
        }
        Rectangle IChartDesignerHost.DialogBounds
        {
            get
            {
                // An empty rectangle gives wizards no preferred dialog placement.
                return Rectangle.Empty;
            }
        }

        /// <summary>
        /// Import installs this as the persistence reader's object factory. Type and MainAssembly
        /// are read from the event arguments by reflection, and the type is resolved again by its
        /// full and assembly names. An instance built with the parameterless constructor is written
        /// back to the Object property. When resolution fails or no such constructor exists, Object
        /// is left untouched.
        /// </summary>
        private void CreateObject(object sender, EventArgs e)
        {
            PropertyInfo typeProperty = e.GetType().GetProperty("Type");
            Type type = (Type)typeProperty.GetValue(e, null);
            PropertyInfo assemblyProperty = e.GetType().GetProperty("MainAssembly");
            Assembly mainAssembly = (Assembly)assemblyProperty.GetValue(e, null);
            // The type is looked up again by name, rather than used as passed, so the resolution
            // service and main assembly decide which loaded type is created.
            type = DateTimeHelper.ResolveType(type.FullName, type.Assembly.FullName, typeResolutionService, mainAssembly);
            if (null != type)
            {
                ConstructorInfo constructor = type.GetConstructor(Type.EmptyTypes);
                if (null != constructor)
                {
                    object instance = constructor.Invoke(null);
                    PropertyInfo objectProperty = e.GetType().GetProperty("Object");
                    objectProperty.SetValue(e, instance, null);
                }
            }
        }

        /// <summary>
        /// Assigning through this property keeps basePath in step with the host service.
        /// </summary>
        private ISFXDesignerHostService ELDEVEXDesignerHost
        {
            get
            {
                return eldevexDesignerHost;
            }
            set
            {
                eldevexDesignerHost = value;
                basePath = eldevexDesignerHost.BasePath;
            }
        }

        // Properties
        public DesignerVerbCollection Verbs
        {
            get
            {
                // The verb collection is built on first access and then reused. Each of its three
                // verbs is bound to a private handler below.
                if (verbs == null)
                {
                    verbs = new DesignerVerbCollection();
                    verbs.Add(new DesignerVerb("About DravoTec...", new EventHandler(this.AboutDravoTec)));
                    verbs.Add(new DesignerVerb("Launch Resource Center", new EventHandler(this.SampleCenter)));
                    verbs.Add(new DesignerVerb("Check for Updates", new EventHandler(this.CheckForUpdates)));
                }
                return verbs;
            }
        }

        public IComponent Component
        {
            get
            {
                return component;
            }
            // The component must be sited, because the action, type-resolution and host services
            // are all read from its Site here. When no ISFXDesignerHostService is found, the empty
            // host and basePath set by the constructor remain in place.
            set
            {
                component = value;
                designerActionService = (DesignerActionService)component.Site.GetService(typeof(DesignerActionService));
                typeResolutionService = (ITypeResolutionService)component.Site.GetService(typeof(ITypeResolutionService));
                ISFXDesignerHostService iSDesignerH = (ISFXDesignerHostService)component.Site.GetService(typeof(ISFXDesignerHostService));
                if (null != iSDesignerH)
                {
                    ELDEVEXDesignerHost = iSDesignerH;
                    // ProductInfo.RootFolder is updated only when a real host service is found.
                    ProductInfo.RootFolder = iSDesignerH.AssemblyFolder;
                }
            }
        }

        public ComponentDesigner Designer
        {
            get
            {
                return componentDesigner;
            }
            set
            {
                componentDesigner = value;
            }
        }

        // Methods
        public DesignerActionListCollection GetActionLists(IList baseList)
        {
            DesignerActionListCollection designerActionListCollection = null;
            if (baseList != null)
            {
                baseList.Clear();
            }
            designerActionListCollection = new DesignerActionListCollection();
            if (actionList == null)
            {
                actionList = new ChartDesignerActionList(this);
            }
            designerActionListCollection.Add(actionList);
            return designerActionListCollection;
        }

        /// <summary>
        /// Dropping actionList makes the next GetActionLists call build a new list with freshly
        /// generated items. The change notification names the Dock property and is raised only when
        /// the component has Dock and BeginComponentChange succeeds.
        /// </summary>
        public void RefreshActionList()
        {
            IComponentChangeService componentChangeService;
            actionList = null;
            PropertyDescriptor propertyDescriptor = (TypeDescriptor.GetProperties(this.component)["Dock"]);
            if (propertyDescriptor != null)
            {
                if (WizardHandler.BeginComponentChange(out componentChangeService))
                {
                    componentChangeService.OnComponentChanged(this.component, propertyDescriptor, null, null);
                }
            }
        }

        /// <summary>
        /// Nothing happens unless a component change can begin. Windows Forms controls pass their
        /// container to the Extension Manager, and returned extensions are refreshed through
        /// DesignerUtilities. Web charts pass no container and hand the extensions to the component
        /// designer's AddExtensions method instead. The change notification and list refresh happen
        /// only when the manager returns a non-null array.
        /// </summary>
        private void LaunchExtensionManager(object sender, EventArgs e)
        {
            IComponentChangeService componentChangeService;
            if (!WizardHandler.BeginComponentChange(out componentChangeService))
            {
                return;
            }

            bool isControl = component as Control != null;
            ITypeResolutionService typeResolver =
                typeResolutionService;
            IContainer container;
            if (isControl)
            {
                container = (this.component.Site.Container);
            }
            else
            {
                container = null;
            }
            IComponent[] extensions = ExtensionManager.Launch(typeResolver, container, this.component.GetType(), false);
       
            if (extensions != null)
            {
                if (isControl)
                {
                    DesignerUtilities.RefreshChartComponents(extensions, sender);
                }
                else
                {
                    componentDesigner.GetType().InvokeMember("AddExtensions", BindingFlags.InvokeMethod, null,
                        componentDesigner, new object[2] { extensions, this.component });
                }
                componentChangeService.OnComponentChanged(component, null, null, null);
                RefreshActionList();
            }
        }

        private void SampleCenter(object sender, EventArgs e)
        {
            // Reuses the earlier Resource Center process when it is still running and has a main
            // window: a minimized window is restored, otherwise it is brought to the foreground.
            // In every other case a new process is started.
            bool hasExited = false;
            IntPtr mainWindowHandle = IntPtr.Zero;
            if (m_supportProcess != null)
            {
                try
                {
                    hasExited = m_supportProcess.HasExited;
                    if (!hasExited)
                    {
                        mainWindowHandle = m_supportProcess.MainWindowHandle;
                    }
                }
                catch
                {
                    // When the process state cannot be read, the process is treated as exited and
                    // a new one is started.
                    hasExited = true;
                }
            }
            if (m_supportProcess != null && !hasExited && mainWindowHandle != IntPtr.Zero)
            {
                if (DateTimeHelper.IsIconic(mainWindowHandle))
                {
                    DateTimeHelper.OpenIcon(mainWindowHandle);
                    return;
                }
                DateTimeHelper.SetForegroundWindow(mainWindowHandle);
                return;
            }
            if (m_supportProcess != null)
            {
                // Releases the old Process object before a new one replaces it.
                m_supportProcess.Close();
            }
            m_supportProcess = new Process();
            m_supportProcess.StartInfo.CreateNoWindow = false;
            // Shell execution is off, so FileName must be a full path and WorkingDirectory becomes
            // the new process's current directory.
            m_supportProcess.StartInfo.UseShellExecute = false;
            m_supportProcess.StartInfo.WorkingDirectory = System.IO.Path.Combine(basePath, "Help And Samples");
            m_supportProcess.StartInfo.FileName = System.IO.Path.Combine(m_supportProcess.StartInfo.WorkingDirectory, "DravoTec.ResourceCenter.exe");
            try
            {
                m_supportProcess.Start();
            }
            catch (Win32Exception ex)
            {
                // The file name is shown as the message text, and the exception message as the
                // caption.
                MessageBox.Show(m_supportProcess.StartInfo.FileName, ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
        }

        private void CheckForUpdates(object sender, EventArgs e)
        {
            // The query string is built from the chart component and appended to the update page
            // address opened in the browser.
            string strInputParameters = DesignerUtilities.BuildAssemblyQuery(this.component);
            DesignerUtilities.OpenInBrowser("http://support.chartvendor.example/CheckForUpdates/?" + strInputParameters);
        }

        private void AboutDravoTec(object sender, EventArgs e)
        {
            // The about dialog gets the current host service and the component, and is shown
            // modally.
            AboutForm aboutForm = new AboutForm((this.eldevexDesignerHost));
            aboutForm.Init(this.component);
            aboutForm.ShowDialog();
        }

        private void Dispose()
        {
        }


        /// <summary>
        /// Calls the target's Export method by reflection, passing a new memory stream. The stream
        /// is rewound so the caller reads it from the start, and the caller owns it afterwards.
        /// </summary>
        private MemoryStream Export(object target, Type type)
        {
            MemoryStream memoryStream = new MemoryStream();
            type.InvokeMember("Export", BindingFlags.InvokeMethod, null,
                target, new object[1] { memoryStream });		   
            memoryStream.Position = 0;
            return memoryStream;
        }

        /// <summary>
        /// When the target's IContainerX supplies a binary reader and a type-resolution service is
        /// available, CreateObject is hooked into the reader. Objects in the stream are then
        /// created through the project's types, and the reader is imported. Otherwise the raw
        /// stream is passed to Import.
        /// </summary>
        private void Import(object target, Type type, Stream stream)
        {
            Type containerInterface = type.GetInterface("IContainerX");
            object persistBase = containerInterface.InvokeMember("CreateBinaryReader",
                BindingFlags.InvokeMethod, null, target, new object[1] { stream });
            if (null != persistBase && null != typeResolutionService)
            {
                PropertyInfo pi = persistBase.GetType().GetInterface("IPersistBase").GetProperty("CreateObjectDelegate");
                pi.SetValue(persistBase, new EventHandler(CreateObject), null);
                type.InvokeMember("Import", BindingFlags.InvokeMethod, null,
                    target, new object[1] { persistBase });
            }
            else
            {
                type.InvokeMember("Import", BindingFlags.InvokeMethod, null, target, new object[1] { stream });
            }  
        }

        /// <summary>
        /// Reads a possibly dotted property path. For example, "ToolBar.Visible" reads
        /// component.ToolBar and then its Visible property.
        /// </summary>
        private object GetProp(string propertyName)
        {
            object target = component;
            ChartDesigner.SetPropInfo(ref propertyName, ref target);
            return target.GetType().InvokeMember(propertyName, BindingFlags.GetProperty, null, target, null);
        }

        /// <summary>
        /// Writes a possibly dotted property path, and only when BeginComponentChange succeeds;
        /// otherwise the value is not written. A property descriptor is found only for plain names,
        /// so dotted paths report the change with a null descriptor. The change is always reported
        /// against the root component, even when a nested object was modified.
        /// </summary>
        private void SetProp(string propertyName, object value)
        {
            object target = component;
            PropertyDescriptor propertyDescriptor = null;
            IComponentChangeService componentChangeService;
            if (!SetPropInfo(ref propertyName, ref target))
            {
                propertyDescriptor = TypeDescriptor.GetProperties(target)[propertyName];
            }
            if (WizardHandler.BeginComponentChange(out componentChangeService))
            {
                target.GetType().InvokeMember(propertyName, BindingFlags.SetProperty, null,
                    target, new object[1] { value });
                componentChangeService.OnComponentChanged(this.component, propertyDescriptor, null, null);
            }
        }

        /// <summary>
        /// Walks every segment except the last and leaves target on the object that owns the final
        /// property. For example, "RandomData.File" ends with target set to component.RandomData
        /// and propertyName set to "File", and the method returns true. Each intermediate value
        /// must be non-null, because GetType is called on it. A name without a dot returns false
        /// and leaves both arguments unchanged.
        /// </summary>
        private static bool SetPropInfo(ref string propertyName, ref object target)
        {
            if (!propertyName.Contains("."))
            {
                return false;
            }

            string[] properties = propertyName.Split('.');
            for (int i = 0; i < properties.Length - 1; i++)
            {
                target = target.GetType().InvokeMember(properties[i], BindingFlags.GetProperty, null, target, null);
            }
            propertyName = properties[properties.Length - 1];
            return true;
        }

        /// <summary>
        /// Supplies the chart's smart-tag panel. Items are generated on the first
        /// GetSortedActionItems call and cached for the lifetime of this instance; the owner
        /// discards the instance when the panel must change.
        /// </summary>
        public class ChartDesignerActionList : DesignerActionList
        {
            /// <summary>
            /// Matches the five ExtensionN methods below, which the generated items name.
            /// </summary>
            private const int m_maxExtensions = 5;
            private ChartDesigner owner;
            private IComponent component;
            private bool isControl;
            private ArrayList wizardPages;
            private DesignerActionItemCollection items;
            /// <summary>
            /// Merged from every counted extension. It maps member names to replacement display
            /// names, and a null mapped value hides that item. StringDictionary keys are
            /// case-insensitive, and Add throws if a later extension repeats a key.
            /// </summary>
            private System.Collections.Specialized.StringDictionary actionMap;

            /// <summary>
            /// The owner's component must already be assigned, because it becomes the list's
            /// component.
            /// </summary>
            public ChartDesignerActionList(ChartDesigner designer) : base(designer.component)
            {
                base.AutoShow = true;
                owner = designer;
                component = owner.component;
                isControl = component is Control;
            }

            private string GetActionValue(string memberName, string displayName)
            {
                // A mapped entry overrides the default caption; otherwise the caption passed in is
                // kept.
                if (actionMap != null && actionMap.ContainsKey(memberName))
                {
                    displayName = actionMap[memberName];
                }
                return displayName;
            }

            private void GenerateActionItem(string memberName, string displayName, string category, IComponent relatedComponent)
            {
                displayName = GetActionValue(memberName, displayName);
                // A null caption, which only an action map entry can produce here, leaves the item
                // out.
                if (displayName == null)
                {
                    return;
                }
                var item = new DesignerActionPropertyItem(memberName, displayName, category);
                if (relatedComponent != null)
                {
                    item.RelatedComponent = relatedComponent;
                }
                items.Add(item);
            }

            private void GenerateActionItem(string memberName, string displayName, string category)
            {
                GenerateActionItem(memberName, displayName, category, (IComponent)null);
            }

            private void GenerateMethodItem(string memberName, string displayName, string category)
            {
                displayName = GetActionValue(memberName, displayName);
                if (displayName == null)
                {
                    return;
                }
                DesignerActionMethodItem item = new DesignerActionMethodItem(this, memberName, displayName, category);
                items.Add(item);
            }

            /// <summary>
            /// On the first call, StartInitialization runs before extensions are read. The items
            /// are then added in this order: gallery, data, wizards, tools, the web-only renderer,
            /// extensions, support, and Dock for controls only. Later calls return the same
            /// collection.
            /// </summary>
            public override DesignerActionItemCollection GetSortedActionItems()
            {
                string actionText;
                if (items == null)
                {
                    owner.WizardHandler.StartInitialization();
                    DesignerActionItemCollection extensions = GetExtensions(out actionText);
                    items = new DesignerActionItemCollection();

                    // The gallery caption comes from the last counted extension; a null or empty
                    // value keeps the default caption.
                    GenerateMethodItem("SelectGallery", (String.IsNullOrEmpty(actionText)) ? "Select Chart Gallery" : actionText, "Gallery");

                    // The property name differs by platform, so the item binds either to
                    // DataSource or to DataSourceID below.
                    GenerateActionItem((isControl) ? "DataSource" : "DataSourceID",
                        "Choose Data Source:", "Data", component);
                    GenerateMethodItem("DataWizard", "Adjust Data to Chart", "Data");
                    // CanPreviewData returns false, so the preview item is not added.
                    if (HasDataSource() && CanPreviewData())
                    {
                        GenerateMethodItem("PreviewData", "Preview Chart with Data...", "Data");
                    }

                    GenerateMethodItem("AutoFormat", "Auto Format", "Wizard");
                    // The axes wizard is listed only when the gallery reports the flag that
                    // SupportsWizards tests.
                    if (SupportsWizards())
                    {
                        GenerateMethodItem("AxisPanes", "Configure Axes and Panes", "Wizard");
                    }
                    GenerateMethodItem("LegendTitlesLabels", "Configure Legend, Titles and Point Labels", "Wizard");
                    GenerateMethodItem("EditChart", "Edit Chart In-Place", "Wizard");

                    GenerateActionItem("DataGrid", "Enable Data Grid", "Tools");
                    GenerateActionItem("ToolBar", "Enable ToolBar", "Tools");

                    if (!isControl)
                    {
                        GenerateActionItem("RenderFormat", "Choose Renderer:", "Internet");
                    }
                    GenerateMethodItem("ExtensionManager", "Add Extensions...", "Extensions");

                    // Extension items follow the "Add Extensions..." entry, in the order the
                    // extensions were read.
                    for (var i = extensions.GetEnumerator(); i.MoveNext(); )
                    {
                        var item = (DesignerActionMethodItem)i.Current;
                        items.Add(item);
                    }

                    GenerateMethodItem("SampleCenter", "Launch Resource Center...", "Support");
                    GenerateMethodItem("CheckForUpdates", "Check for Updates...", "Support");
                    GenerateMethodItem("AboutDravoTec", "About DravoTec...", "Support");

                    if (isControl)
                    {
                        var ctrl = (Control)component;
                        // The caption reflects the current docking. Dock() toggles it and triggers
                        // a rebuild, so the caption updates.
                        GenerateMethodItem("Dock", ((ctrl.Dock == DockStyle.Fill) ? "Undock from parent container" :
                            "Dock in parent container"), "Layout");
                    }
                }
                return items;
            }

            /// <summary>
            /// Reads at most five extensions that implement IExtensionX; others are skipped and not
            /// counted. Every counted extension adds its WizardPages value to wizardPages, even
            /// when it is null, so each index matches its count. A method item named
            /// Extension{count} is added only for non-null pages. For example, with pages, null,
            /// pages, the items are Extension0 and Extension2, and wizardPages holds p0, null, p2.
            /// </summary>
            private DesignerActionItemCollection GetExtensions(out string actionText)
            {
                DesignerActionItemCollection extensionItems = new DesignerActionItemCollection();
                actionText = null;
                wizardPages = new ArrayList();
                IEnumerable extensions = (IEnumerable)GetProp("Extensions");
                int count = 0;
                foreach (object extension in extensions)
                {
                    Type extensionType = extension.GetType().GetInterface("IExtensionX");
                    if (null == extensionType)
                    {
                        continue;
                    }
                    object extensionInfo = extensionType.InvokeMember("ExtensionInfo", BindingFlags.GetProperty, null, extension, null);
                    extensionInfo.GetType().InvokeMember("Name", BindingFlags.GetProperty, null, extensionInfo, null);
                    string extensionActionText = (string)extensionInfo.GetType().InvokeMember("ActionText", BindingFlags.GetProperty, null, extensionInfo, null);
                    string pages = (string)extensionInfo.GetType().InvokeMember("WizardPages", BindingFlags.GetProperty, null, extensionInfo, null);
                    System.Collections.Specialized.StringDictionary extensionActionMap = (System.Collections.Specialized.StringDictionary)extensionInfo.GetType().InvokeMember("ActionMap", BindingFlags.GetProperty, null, extensionInfo, null);
                    if (extensionActionMap != null)
                    {
                        if (actionMap == null)
                        {
                            actionMap = new System.Collections.Specialized.StringDictionary();
                            foreach (string key in extensionActionMap.Keys)
                            {
                                actionMap.Add(key, extensionActionMap[key]);
                            }
                        }
                        else
                        {
                            foreach (string key in extensionActionMap.Keys)
                            {
                                actionMap.Add(key, extensionActionMap[key]);
                            }
                        }
                    }
                    // Overwritten by every counted extension, so the last one decides the gallery
                    // caption, including when its value is null.
                    actionText = (string)extensionInfo.GetType().InvokeMember("SelectChartGallery", BindingFlags.GetProperty, null, extensionInfo, null);
                    if (pages != null)
                    {
                        extensionItems.Add(new DesignerActionMethodItem(this, string.Format("Extension{0}", count), extensionActionText, "Extensions"));
                    }
                    wizardPages.Add(pages);
                    count++;
                    if (count >= m_maxExtensions)
                    {
                        break;
                    }
                }
                return extensionItems;
            }

            private object GetProp(string propertyName)
            {
                return owner.GetProp(propertyName);
            }

            private void SetProp(string propertyName, object value)
            {
                owner.SetProp(propertyName, value);
            }

            /// <summary>
            /// Asks the gallery attributes for the current gallery's property flags and tests a
            /// single bit, 4096.
            /// </summary>
            private bool SupportsWizards()
            {
                object gallery = GetProp("Gallery");
                object galleryAttributes = GetProp("GalleryAttributes");
                Type galleryType = galleryAttributes.GetType().GetInterface("IGalleryType");
                long properties = (long)galleryType.InvokeMember("GetProperties", BindingFlags.InvokeMethod, null,
                    galleryAttributes, new object[1] { gallery });
                return (properties & 4096L) != 0L;
            }

            /// <summary>
            /// For controls, a non-null DataSource counts as a source. For web charts, the
            /// designer's DataSourceID is used, with the "(None)" placeholder treated as absent.
            /// Web charts whose designer is not a DataBoundControlDesigner report no source.
            /// </summary>
            private bool HasDataSource()
            {
                object dataSource = null;
                if (isControl)
                {
                    dataSource = GetProp("DataSource");
                }
                else
                {
                    DataBoundControlDesigner dataBoundDesigner = owner.componentDesigner as DataBoundControlDesigner;
                    if (null != dataBoundDesigner)
                    {
                        dataSource = dataBoundDesigner.DataSourceID;
                        if ((string)dataSource == "(None)")
                        {
                            dataSource = null;
                        }
                    }
                }
                return dataSource != null;
            }

            private bool CanPreviewData()
            {
                return false;
            }

            public bool ToolBar
            {
                // Reads and writes through a dotted path into the chart's ToolBar object.
                get { return (bool)GetProp("ToolBar.Visible"); }
                set { SetProp("ToolBar.Visible", value); }
            }

            public bool DataGrid
            {
                // Reads and writes through a dotted path into the chart's DataGrid object.
                get { return (bool)GetProp("DataGrid.Visible"); }
                set { SetProp("DataGrid.Visible", value); }
            }

            [DefaultValue("Image")]
            [Editor(typeof(ExternalEditor), typeof(System.Drawing.Design.UITypeEditor))]
            public string RenderFormat
            {
                get
                {
                    return ((string)GetProp("RenderFormat"));
                }
                set
                {
                    SetProp("RenderFormat", value);
                }
            }
            [AttributeProvider(typeof(System.ComponentModel.IListSource))]
            public object DataSource
            {
                get
                {
                    // A provider that implements IDataProviderEx is unwrapped to its inner source
                    // for display. When that inner source is null, the provider itself is
                    // returned. The setter stores the value as given, without wrapping.
                    object external = GetProp("DataSource");
                    if (null != external)
                    {
                        Type dataProviderType = external.GetType().GetInterface("IDataProviderEx");
                        if (null != dataProviderType)
                        {
                            object innerSource = dataProviderType.InvokeMember("GetDataSource",
                                BindingFlags.InvokeMethod, null, external, new object[1]); 
                            if (null != innerSource)
                            {
                                external = innerSource;
                            }
                        }
                    }
                    return external;
                }
                set
                {
                    SetProp("DataSource", value);
                }
            }
            [TypeConverter(typeof(DataSourceIDConverter))]
            public string DataSourceID
            {
                get
                {
                    // An empty or missing ID is shown as "(None)", the same text that
                    // HasDataSource treats as absent.
                    string dataSourceID = null;
                    var dbd = owner.componentDesigner as DataBoundControlDesigner;
                    if (null != dbd)
                    {
                        dataSourceID = dbd.DataSourceID;
                    }
                    if (string.IsNullOrEmpty(dataSourceID))
                    {
                        return "(None)";
                    }
                    return dataSourceID;
                }
                set
                {
                    // A wait cursor is shown on the active form during the transacted change. It
                    // is restored afterwards, but only when the change returns normally.
                    System.Windows.Forms.Form aform = Form.ActiveForm;
                    if (aform != null)
                    {
                        aform.Cursor = Cursors.WaitCursor;
                    }
                    ControlDesigner.InvokeTransactedChange(component, new TransactedChangeCallback(OnChange), value, "Setting DataSource");
                    if (aform != null)
                    {
                        aform.Cursor = Cursors.Default;
                    }
                }
            }

            /// <summary>
            /// Sets DataSourceID through the component's property descriptor inside the designer
            /// transaction. Returning true tells InvokeTransactedChange to commit.
            /// </summary>
            private bool OnChange(object value)
            {
                string valueText;
                valueText = (string)value;
                var prop = TypeDescriptor.GetProperties(component)["DataSourceID"];
                prop.SetValue(component, valueText);
                return true;
            }

            public void DataWizard()
            {
                owner.WizardHandler.OpenWizard("DravoTec.DataWizard");
            }
            public void PreviewData()
            {
                MessageBox.Show("Preview Chart with Data");
            }
            public void SelectGallery()
            {
                owner.WizardHandler.OpenWizard("DravoTec.SelectGallery");
            }
            public void AutoFormat()
            {
                owner.WizardHandler.OpenWizard("DravoTec.AutoFormat");
            }
            public void LegendTitlesLabels()
            {
                owner.WizardHandler.OpenWizard("DravoTec.LegendTitlesLabels");
            }
            public void AxisPanes()
            {
                owner.WizardHandler.OpenWizard("DravoTec.AxisPanes");
            }
            public void EditChart()
            {
                owner.WizardHandler.OpenWizard("DravoTec.EditChart");
            }
            public void ExtensionManager()
            {
                owner.LaunchExtensionManager(component, EventArgs.Empty);
            }
            private void ExtensionCommon(int index)
            {
                // The index refers to the wizardPages list filled by the most recent GetExtensions
                // call.
                owner.WizardHandler.OpenWizard(wizardPages[index] as string);
            }
            public void Extension0()
            {
                ExtensionCommon(0);
            }
            public void Extension1()
            {
                ExtensionCommon(1);
            }
            public void Extension2()
            {
                ExtensionCommon(2);
            }
            public void Extension3()
            {
                ExtensionCommon(3);
            }
            public void Extension4()
            {
                ExtensionCommon(4);
            }
            /// <summary>
            /// Toggles between Fill and None; any other dock style, for example Top, becomes Fill.
            /// The list is then rebuilt so the caption matches.
            /// </summary>
            public void Dock()
            {
                var ctrl = (Control)component;
                SetProp("Dock", (ctrl.Dock == DockStyle.Fill) ? DockStyle.None : DockStyle.Fill);
                owner.RefreshActionList();
            }
            public void AboutDravoTec()
            {
                // Forwards to the owner's verb handler, passing the component as sender.
                owner.AboutDravoTec(component, EventArgs.Empty);
            }
            public void SampleCenter()
            {
                // Forwards to the owner's Resource Center launcher, which reuses a running
                // instance when it can.
                owner.SampleCenter(component, EventArgs.Empty);
            }
            public void CheckForUpdates()
            {
                // Forwards to the owner's update check, which opens the update page in a browser.
                owner.CheckForUpdates(component, EventArgs.Empty);
            }
        }
    }
}
