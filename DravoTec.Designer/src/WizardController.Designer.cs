using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Drawing;
using System.Drawing.Design;
using System.IO;
using System.Reflection;
using System.Threading;
using System.Web.UI.WebControls;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace DravoTec.Designer 
{
    /// <summary>
    /// Loads and shows the data wizard for the component in the designer.
    /// </summary>
    internal class WizardController 
    {
        #region Privates

        WizardProxy m_Wizard;
        System.Windows.Forms.Timer m_TimerUnloadWizard;
        IChartDesignerHost m_CoreDesigner; // the designer object that calls the constructor of this class...
        IWin32Window m_Owner;
        private object m_SyncRoot = new object();

        #endregion

        public WizardController(IChartDesignerHost coreDesigner) 
        {
            m_CoreDesigner = coreDesigner;
        }

        private IComponent Component 
        {
            get 
            {
                return m_CoreDesigner.Component;
            }
        }
        internal void InitializeTimer() 
        {
            // create the timer to unload the wizard...
            m_TimerUnloadWizard = new System.Windows.Forms.Timer();
            m_TimerUnloadWizard.Interval = 20000;
            m_TimerUnloadWizard.Tick += new EventHandler(this.UnloadELDEVEXWizard);
        }

        private void LoadWizardConfiguration(ISFXDesignerHostService designerHostELDEVEX)
        {
            m_Wizard.LoadConfigFile(m_CoreDesigner.Category + ".Wizard.Config.xml", designerHostELDEVEX.BasePath);
        }

        private void ShowError(Exception ex)
        {
            if (Component?.Site != null)
            {
                IUIService uiService = (IUIService)Component.Site.GetService(typeof(IUIService));
                uiService.ShowError(ex);
            }
            else
            {
                MessageBox.Show(ex.Message);
            }
        }

        internal bool OpenWizard(string DataSourceName) 
        {
            return this.TryOpenWizard(DataSourceName, Rectangle.Empty);
        }

        internal bool TryOpenWizard(string dataSourceName, Rectangle rectangle)
        {
            bool retVal;

            if (string.IsNullOrEmpty(dataSourceName))
                return false;

            try
            {
                IComponentChangeService changeService;

                if (BeginComponentChange(out changeService) && ShowWizard(dataSourceName, rectangle))
                {
                    changeService.OnComponentChanged(Component, null, null, null);
                    m_CoreDesigner.NotifyExtensionsChanged();
                    m_CoreDesigner.RefreshData();
                    retVal = true;
                }
                else
                {
                    retVal = false;
                }
            }
            catch (Exception exc)
            {
                m_Wizard.CloseComponentPreview();
                ShowError(exc);

                retVal = false;
            }

            return retVal;
        }

        internal bool BeginComponentChange(out IComponentChangeService changeService)
        {
            if (Component.Site == null)
            {
                changeService = null;
                return false;
            }

            changeService = Component.Site.GetService(typeof(IComponentChangeService)) as IComponentChangeService;

            try
            {
                changeService.OnComponentChanging(Component, null);
            }
            catch (Exception exc)
            {
                ShowError(exc);

                return false;
            }

            return true;
        }

        private bool ShowWizard(string dataSourceName, Rectangle rectangle)
        {
            IComponent designTimeComponent = m_CoreDesigner.Target;

            if (designTimeComponent == null)
                return false;

            object syncRoot;

            Monitor.Enter(syncRoot = m_SyncRoot);

            try
            {
                m_Owner = null;

                m_TimerUnloadWizard.Stop();

                Type designTimeComponentType = designTimeComponent.GetType();

                string platform = ExtractNamespaceSegment(m_CoreDesigner.Category, designTimeComponentType.FullName);

                bool isWinForms = platform == "WinForms";

                LoadWizard(); // load it in case it is not loaded yet..
                m_Wizard.SetComponentPlatform(platform);

                // pass the component being designed...
                m_Wizard.SetDesignTimeComponent(m_CoreDesigner.Component);

                // pass the pointer to the designer...
                m_Wizard.SetComponentDesigner(m_CoreDesigner.Designer);

                m_Wizard.SetExtensions(m_CoreDesigner.GetDataFormatList());

                // don't modify nodes above this one...
                m_Wizard.SetStartNodeName(dataSourceName);
                
                IWin32Window owner = GetWindowsFormsOwner(rectangle, isWinForms);

                // pass the initial type for the wizard...
                PassTypeToWizard(designTimeComponent, designTimeComponentType);

                PrepareDataSource(isWinForms);

                System.Windows.Forms.DialogResult dlgResult = m_Wizard.ShowDialog(owner);
                MemoryStream oDataDescriptor = m_Wizard.UnloadPreview(dlgResult);

                if (oDataDescriptor != null && oDataDescriptor.Length > 0)
                {
                    oDataDescriptor.Seek(0, SeekOrigin.Begin);
                    m_CoreDesigner.ImportSample(designTimeComponent, designTimeComponentType, oDataDescriptor);
                }

                // store the properties int the component we are in...
                m_CoreDesigner.RenderSample(designTimeComponent, m_Wizard.GetInitDataString());
                m_CoreDesigner.RenderData(designTimeComponent, isWinForms, platform, m_Wizard.GetDataSource(), m_Wizard.GetUsingCrossTab());
                
                // start the timer to unload the wizard...
                m_TimerUnloadWizard.Start();

                return m_Wizard.RaiseComponentChanged(dlgResult);
            }
            finally
            {
                Monitor.Exit(syncRoot);
            }
        }

        internal void ReloadPage()
        {
            m_Wizard.ReloadCurrentPage();
        }

        internal void ShowWizardWindow()
        {
            GetWindowsFormsOwner(Rectangle.Empty, false);
        }

        private IWin32Window GetWindowsFormsOwner(Rectangle rectangle, bool isWinForms)
        {
            ISFXDesignerHostService designerHostService = null;

            IWin32Window owner = GetWindowsFormsOwner(out Point ownerLocation);

            if (owner != null)
            {
                designerHostService = m_CoreDesigner.ELDEVEXDesignerHost as ISFXDesignerHostService;

                if (designerHostService != null)
                {
                    ownerLocation = designerHostService.ModifyWizardLocation(ownerLocation);
                }

                m_Wizard.SetLocation(ownerLocation);

                if (!rectangle.IsEmpty)
                    m_Wizard.SetComponentRectangle(rectangle);
                else
                    m_Wizard.SetComponentRectangle(GetWizzardLocation(isWinForms, ownerLocation));
            }

            return owner;
        }

        private Rectangle GetWizzardLocation(bool isWinForms, Point ownerLocation)
        {
            Size size;
            Point location;

            if (isWinForms)
            {
                Control control = m_CoreDesigner.Target as Control;
                size = control.Size;
                location = control.Parent.PointToScreen(control.Location);
            }
            else
            {
                WebControl web = m_CoreDesigner.Target as WebControl;
                Rectangle rect = m_CoreDesigner.DialogBounds;

                if (rect.IsEmpty)
                {
                    size = new Size((int)web.Width.Value, (int)web.Height.Value);
                    location = new Point(ownerLocation.X - size.Width + 4, ownerLocation.Y + 9);
                }
                else
                {
                    size = rect.Size;
                    location = rect.Location;
                }
            }

            return new Rectangle(location, size);
        }

        private IWin32Window GetWindowsFormsOwner(out Point location)
        {
            NativePoint rect = default(NativePoint);
            IntPtr handle;

            if (m_Owner == null)
            {
                handle = NativeMethods.GetActiveWindow();
                m_Owner = new WindowHandleWrapper(handle);
            }
            else
            {
                handle = m_Owner.Handle;
            }

            if (handle == IntPtr.Zero)
            {
                location = Point.Empty;
                return null;
            }

            NativeMethods.GetWindowRect(handle, ref rect);
            location = new Point(rect.X, rect.Y);
            return m_Owner;
        }

        private class WindowHandleWrapper : IWin32Window
        {
            private IntPtr m_Handle;

            public WindowHandleWrapper(IntPtr handle)
            {
                m_Handle = handle; ;
            }

            IntPtr IWin32Window.Handle
            {
                get
                {
                    return m_Handle;
                }
            }
        }

        internal void StartInitialization()
        {
            object syncRoot;

            Monitor.Enter(syncRoot = m_SyncRoot);

            try
            {
                if (m_Wizard != null)
                    return;

                Thread thread = new Thread(new ThreadStart(this.LoadWizard));
                thread.Name = "InitWizard";
                thread.Start();

                m_TimerUnloadWizard.Start();
            }
            finally
            {
                Monitor.Exit(syncRoot);
            }
        }

        private void UnLoadWizard()
        {
            // Get syncronization
            object syncRoot;

            Monitor.Enter(syncRoot = m_SyncRoot);

            try
            {
                if (m_Wizard == null)
                    return;
                m_Wizard.Dispose();
                m_Wizard = null;

                m_TimerUnloadWizard.Stop();
            }
            finally
            {
                // don't forget to free the object...
                Monitor.Exit(syncRoot);
            }
        }

        private void UnloadELDEVEXWizard(object sender, EventArgs e)
        {
            UnLoadWizard();
        }

        private class WizardProxy : IDisposable
        {
            readonly object m_wizard;

            /// <summary>
            /// Locates and instantiates the wizard to handle datasource
            /// configuration.
            /// </summary>
            public WizardProxy(object designerHostService, string libraryName)
            {
                const string wizardNamespace = "Wizard";

                if (string.IsNullOrEmpty(libraryName))
                    libraryName = "DravoTec";

                string wizardAssemblyName = $"{libraryName}.{wizardNamespace}";

                string wizardTypeName = $"{libraryName}.{wizardNamespace}.{wizardNamespace}";

                try
                {
                    AssemblyName assemblyName = new AssemblyName(wizardAssemblyName);
                    assemblyName.Version = new Version(7, 0, 1500, 0);
                    Assembly assembly = Assembly.Load(assemblyName);

                    m_wizard = assembly.CreateInstance(wizardTypeName);
                }
                catch 
                {
                    try
                    {
                        Assembly assembly = Assembly.LoadFrom(ProductInfo.GetBinaryPath(wizardAssemblyName + ".dll"));

                        m_wizard = assembly.CreateInstance(wizardTypeName);

                        if (m_wizard == null)
                            throw new Exception();
                    }
                    catch 
                    {            
                        m_wizard = null;
                        MessageBox.Show(string.Format("Can not load {0} {1} assembly.", libraryName, wizardNamespace));
                    }
                }

                if (m_wizard != null)
                    SetPrefix(libraryName);

                // for WizardEmpty don't pass the host service...
                if (!(designerHostService is ELDEVEXDesignerHostEmpty))
                    SetPropertyValue("ELDEVEXDesignerHost", designerHostService);
            }

            public object GetInstance() { return m_wizard; }

            public void Dispose()
            {
                IDisposable disposable = m_wizard as IDisposable;

                if (disposable != null)
                    disposable.Dispose();
            }

            public object GetComponentDesigner()
            {
                return GetPropertyValue("ComponentDesigner");
            }

            public void SetComponentDesigner(object value)
            {
                SetPropertyValue("ComponentDesigner", value);
            }

            public bool GetShowNumbers()
            {
                object result = GetPropertyValue("ShowNumbers");
                return result != null && (bool)result;
            }

            public void SetShowNumbers(bool value)
            {
                SetPropertyValue("ShowNumbers", value);
            }

            public string GetInitDataString()
            {
                return (string)GetPropertyValue("InitDataString");
            }

            public void SetInitDataString(string value)
            {
                SetPropertyValue("InitDataString", value);
            }

            public bool GetMinimizeBox()
            {
                object result = GetPropertyValue("MinimizeBox");
                return result != null && (bool)result;
            }

            public void SetMinimizeBox(bool value)
            {
                SetPropertyValue("MinimizeBox", value);
            }

            public bool GetUsingCrossTab()
            {
                object result = GetPropertyValue("UsingCrossTab");
                return result != null && (bool)result;
            }

            public void SetUsingCrossTab(bool value)
            {
                SetPropertyValue("UsingCrossTab", value);
            }

            public object GetDataSource()
            {
                return GetPropertyValue("DataSource");
            }

            public void SetDataSource(object value)
            {
                SetPropertyValue("DataSource", value);
            }

            public IComponent GetDesignTimeComponent()
            {
                return (IComponent)GetPropertyValue("DesignTimeComponent");
            }

            public void SetDesignTimeComponent(IComponent value)
            {
                SetPropertyValue("DesignTimeComponent", value);
            }

            public string GetComponentPlatform()
            {
                return (string)GetPropertyValue("ComponentPlatform");
            }

            public void SetComponentPlatform(string value)
            {
                SetPropertyValue("ComponentPlatform", value);
            }

            public void SetComponentRectangle(Rectangle rectangle)
            {
                SetPropertyValue("ComponentRectangle", rectangle);
            }

            public void SetLocation(Point point)
            {
                SetPropertyValue("Location", point);
            }

            public string GetStartNodeName()
            {
                return (string)GetPropertyValue("StartNodeName");
            }

            public void SetStartNodeName(string value)
            {
                SetPropertyValue("StartNodeName", value);
            }

            public void Initialize(Form form)
            {
                const string name = "Initialize";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, new Type[] { typeof(Form) });

                if (method == null)
                    return;

                method.Invoke(m_wizard, new object[1] { form });
            }

            public bool RaiseComponentChanged(System.Windows.Forms.DialogResult result)
            {
                const string name = "RaiseComponentChanged";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, new Type[] { typeof(System.Windows.Forms.DialogResult) });

                if (method == null)
                    return false;

                return (bool)method.Invoke(m_wizard, new object[1] { result });
            }

            public void SetPrefix(string prefix)
            {
                const string name = "SetPrefix";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, new Type[] { typeof(string) });

                if (method == null)
                    return;

                method.Invoke(m_wizard, new object[] { prefix });
            }

            public void SetExtensions(string[] extensions)
            {
                const string name = "SetExtensions";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, new Type[] { typeof(string[]) });

                if (method == null)
                    return;

                method.Invoke(m_wizard, new object[] { extensions });
            }

            public void LoadConfigFile(string configurationFile, string basePath)
            {
                const string name = "LoadConfigFile";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, new Type[] { typeof(string), typeof(string) });

                if (method == null)
                {
                    return;
                }

                method.Invoke(m_wizard, new object[] { configurationFile, basePath });
            }

            public void LoadPreview(MemoryStream dataDescriptor, string previewName, EventHandler compileHandler)
            {
                const string name = "LoadPreview";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, new Type[] { typeof(MemoryStream), typeof(string), typeof(EventHandler) });

                if (method == null)
                    return;

                method.Invoke(m_wizard, new object[] { dataDescriptor, previewName, compileHandler });
            }

            public DialogResult ShowDialog(IWin32Window owner)
            {
                const string name = "ShowDialog";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, new Type[] { typeof(IWin32Window) });

                if (method == null)
                {
                    return DialogResult.Abort;
                }

                return (System.Windows.Forms.DialogResult)method.Invoke(m_wizard, new object[] { owner });
            }

            public MemoryStream UnloadPreview(System.Windows.Forms.DialogResult result)
            {
                const string name = "UnLoadPreview";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, new Type[] { typeof(System.Windows.Forms.DialogResult) });

                if (method == null)
                {
                    return null;
                }

                return (MemoryStream)method.Invoke(m_wizard, new object[] { result });
            }

            public void ReloadCurrentPage()
            {
                const string name = "ReloadCurrentPage";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, Type.EmptyTypes);

                if (method != null)
                    method.Invoke(m_wizard, null);
            }

            /// <summary>
            /// Get a method info object to invoke a method
            /// </summary>
            private System.Reflection.MethodInfo GetPrivateMethod(string name, Type[] parameters)
            {
                if (m_wizard == null)
                    return null;

                return m_wizard.GetType().GetMethod(name, parameters);
            }

            private object GetPropertyValue(string name)
            {
                System.Reflection.PropertyInfo reflPropertyInfo = null;

                if (m_wizard == null)
                    return null;

                reflPropertyInfo = m_wizard.GetType().GetProperty(name);

                if (reflPropertyInfo == null)
                    return null;

                return reflPropertyInfo.GetValue(m_wizard, null);
            }

            private void SetPropertyValue(string name, object newValue)
            {
                System.Reflection.PropertyInfo reflPropertyInfo = null;

                if (m_wizard == null)
                    return;

                reflPropertyInfo = m_wizard.GetType().GetProperty(name);

                if (reflPropertyInfo == null)
                    return;

                reflPropertyInfo.SetValue(m_wizard, newValue, null);
            }

            public void CloseComponentPreview()
            {
                const string name = "CloseComponentPreview";
                System.Reflection.MethodInfo method = GetPrivateMethod(name, Type.EmptyTypes);

                if (method != null)
                    method.Invoke(m_wizard, null);
            }
        }

        // get the namespace segment that follows the library name
        internal static string ExtractNamespaceSegment(string libraryName, string typeName)
        {
            int intStart;
            string sStart = libraryName + ".";
            intStart = typeName.IndexOf(sStart);
            int intLength;
            if (intStart < 0)
            {
                return null;
            }
            intStart += sStart.Length;
            intLength = typeName.IndexOf('.', intStart);
            if (intLength < 0)
            {
                return null;
            }
            return typeName.Substring(intStart, intLength - intStart);
        }

        private void LoadWizard()
        {
            object o;

            Monitor.Enter(o = m_SyncRoot);

            try
            {
                if (m_Wizard == null)
                {
                    ISFXDesignerHostService designerHostService = m_CoreDesigner.ELDEVEXDesignerHost as ISFXDesignerHostService;
                    m_Wizard = new WizardProxy(designerHostService, m_CoreDesigner.Category);
                    LoadWizardConfiguration(designerHostService);
                }

                m_Wizard.SetComponentDesigner(m_CoreDesigner.Designer); // the designer
            }
            finally
            {
                // don't forget to free the object...
                Monitor.Exit(o);                
            }
        }

        private void PassTypeToWizard(IComponent designerComponent, Type designerObject)
        {
            string datasource = m_CoreDesigner.ExtractSample(designerComponent, designerObject);

            MemoryStream dataDescriptor = m_CoreDesigner.ExportSample(designerComponent, designerObject);
            
            m_Wizard.LoadPreview(dataDescriptor, datasource, new EventHandler(m_CoreDesigner.CreateObject));
            dataDescriptor.Close();
        }

        private void PrepareDataSource(bool isWinForms)
        {
            bool usingCrossTab = m_Wizard.GetUsingCrossTab();
            object dataSource = m_CoreDesigner.ExtractData(isWinForms, ref usingCrossTab);

            m_Wizard.SetUsingCrossTab(usingCrossTab);
            m_Wizard.SetDataSource(dataSource);
        }
    }
}
