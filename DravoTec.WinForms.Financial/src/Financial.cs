/*
 * Hosts a financial-charting extension for a chart component. It wires the gallery, data-binding,
 * compression, intraday and palette settings objects to their owner and persists them in a fixed
 * order. Attach with a container runs a license check and then Init, which builds the command
 * table and the renderer. Attach with null runs FinishInit, which undoes that work. Paint, data
 * and mouse callbacks are forwarded to optional inner handlers, and BeginInit/EndInit track a
 * nesting count that the Chart setter consults while designer-generated code runs.
 */
using System;
using System.Collections.Specialized;
using System.Diagnostics;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Drawing2D;
using System.Drawing.Design;
using System.Reflection;
using System.Resources;
using System.Security.Permissions;
using System.Runtime.Serialization.Formatters;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Globalization;

using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	//*==========================================================================
	// Financial Extension
    [DefaultProperty("Chart"), ToolboxItem(typeof(FinancialToolBoxItem)), Designer(typeof(LinkedExtensionDesigner))]
	public class Financial : Component, ISupportInitialize, IExtensionX, IDataX, IPaintX, IPersistable, IRequiresAmbient, IDisposable, IMouseX, ILinkedExtension, IResourceProvider
	{
		//==============================
		//Serialize Constants
		internal const int ModeNone			= 0;
		internal const int ModeFirst		= 1;
		internal const int ModeSecond		= 2;
		/// <summary>
		/// Build number written under "_Build" when saving; on load the stored value takes its
		/// place as the file version while the nested settings are read.
		/// </summary>
		private const int SerBuild			= 2;

		//==============================
		internal new IContainerX	Container;
		/// <summary>
		/// Same object as Container when the container is a Chart, otherwise null; every
		/// chart-specific step in Init is skipped in that case.
		/// </summary>
		internal Chart				AttachedChart;
		/// <summary>
		/// Null means Culture falls back to the chart's culture and then to the thread's current
		/// culture.
		/// </summary>
		internal CultureInfo		CultureOverride;
		internal IAmbient			Ambient;
		
		private Galleries			Galleries;
		
		/// <summary>
		/// The initial value matches both the DefaultValue attribute on ShowPanesTitle and the
		/// default passed to Serialize, so an unchanged setting round-trips as the default.
		/// </summary>
		internal ShowPanesTitle		PanesTitleMode = ShowPanesTitle.OnClick;

		internal Palettes			PaletteStore;

		//==============================
		internal LocalizedResources				Resources;
			
        internal TextAlignment	Theme;
		internal CommandTable	Commands			= null;
        internal IPaintX	PaintExtension		= null;
        internal IDataX		DataExtension		= null;
        internal IMouseX	MouseExtension		= null;
        internal CompactedFinancialData			Renderer			= null;
        internal DataBindingSettings DataBindingOptions;
        internal CompressionSettings CompressionOptions;
        internal IntraDaySettings IntraDayOptions;

		/// <summary>
		/// One-shot flag set by a load that carries the 2 bit in the persist flags; the next Init
		/// consumes it by restoring plots instead of attaching the galleries, then clears it.
		/// </summary>
		private bool		m_AddCurrency = false;
		/// <summary>
		/// Nesting depth of BeginInit/EndInit pairs; any nonzero value means designer-generated
		/// initialization is in progress.
		/// </summary>
		private int			m_Count = 0;
		/// <summary>
		/// Recomputed from Culture in Init and in the Culture setter, so it follows whichever
		/// culture is in effect at those moments.
		/// </summary>
		internal string		CurrencySymbol = "";

		//==============================
		public Financial()
		{
			// Each settings object receives this instance as its owner; Serialize may replace
			// them, which is why a load re-links them afterwards.
			Galleries			= new Galleries();
            Resources			= new LocalizedResources();

            Container			= null;
			AttachedChart		= null;
			Ambient				= null;

			Renderer			= null;
			PaintExtension		= null;
			DataExtension		= null;
			MouseExtension		= null;
			m_AddCurrency       = false;

			DataBindingOptions	= new DataBindingSettings(this);
			CompressionOptions	= new CompressionSettings(this);
			IntraDayOptions		= new IntraDaySettings(this);
			PaletteStore		= new Palettes(this);
		}
		//==============================
		void IDisposable.Dispose()
		{
            // Only the command table and the resources are released here; the palette, gallery and
            // renderer teardown is done by FinishInit, not by Dispose.
            if (Commands != null)
            {
                Commands.ReleaseCommands();
                Commands = null;
            }

            if (Resources != null)
            {
                ((IDisposable)Resources).Dispose();
                Resources = null;
            }

            // Unreference the event handlers
            AttachedChart = null;
            Container = null;
        }
		//==============================
		void IPersistable.Serialize(bool bWrite, IPersistBase pBase)
		{
			// On read, iMyFileVer is overwritten with the stored build number, and that value
			// becomes the file version the nested objects see until it is restored at the end.
			Debug.Assert(pBase != null, "Invalid Parameter in DravoTec.WinForms.Financial.Financial.Serialize");

			// Save the old file version
			int iMyFileVer = SerBuild, iOldFileVer = pBase.FileVersion;
			
			pBase.Serialize("_Build", ref iMyFileVer, iMyFileVer); 
			pBase.FileVersion = iMyFileVer;
			
            //
			FileContents nFileContents = (FileContents)pBase.FileContents;
			
			// Galleries are persisted regardless of the FileContents flags; only the data-binding
			// settings depend on the Main bit.
			Galleries = (Galleries)pBase.Serialize("Galleries", Galleries, null, ObjFlags.Content);

			// Try to serialize the contents if possible
			if ((nFileContents & FileContents.Main) != 0)
			{
				// Read or written only when the Main bit of FileContents is set; otherwise the
				// instance created by the constructor stays in place.
				DataBindingOptions	= (DataBindingSettings)pBase.Serialize("DataBindingSettings", DataBindingOptions, null, ObjFlags.Content);
			}

			CompressionOptions	= (CompressionSettings)pBase.Serialize("CompressionSettings", CompressionOptions, null, ObjFlags.Content);
			IntraDayOptions		= (IntraDaySettings)pBase.Serialize("IntraDaySettings", IntraDayOptions, null, ObjFlags.Content);
			// The key is matched by this exact spelling, so changing it changes which stored entry
			// is read and written.
			PaletteStore		= (Palettes)pBase.Serialize("Palletes", PaletteStore, null, ObjFlags.Content);
			PanesTitleMode		= (ShowPanesTitle)pBase.Serialize("ShowPanesTitle", PanesTitleMode, ShowPanesTitle.OnClick);

			// Objects produced by a read may be new instances that do not yet know their owner, so
			// each one is pointed back at this extension.
			if (!bWrite)
			{
				DataBindingOptions.AttachFinancial(this);
				CompressionOptions.SetOwner(this);
				IntraDayOptions.SetOwner(this);
				PaletteStore.Attach(this);

				// Only a read can set the flag; writing never touches m_AddCurrency.
				if (((int)pBase.Flags & 2) != 0)
				{
					m_AddCurrency = true;
				}
			}
			
			// Restore the old file version
			pBase.FileVersion = iOldFileVer;
		}
		//==============================
		void IRequiresAmbient.SetAmbient(IAmbient pAmbient)
		{
			Ambient = pAmbient;
		}
		//==============================
        private void InitCheckLicense(IContainerX pContainerX)
        {
            string			strCopy;
			// The container reports the license flags for the "Financial" extension and fills
			// strCopy with the text used in the exception.
			LicenseTypes	dwLicense	= pContainerX.CheckExtension("Financial", out strCopy);

			// A set Design bit leaves the extension detached: container and chart are cleared
			// before the throw, so IsAttached stays false and Init is never reached.
			if((dwLicense & LicenseTypes.Design) != 0)
			{
                Container		= null;
                AttachedChart	= null;                
                throw new LicenseException(GetType(), this, strCopy);
			}
        }
        //==============================
        private void Init(IContainerX pContainerX)
        {
            // Setting Container is what makes IsAttached true for the rest of the extension.
            Container		= pContainerX;
            AttachedChart	= pContainerX as Chart;

			// The table is created only once and then reused on later attaches; FinishInit clears
			// it again.
			if (Commands == null)
            {
                Commands = new CommandTable();
            }

            // Add the Extension commands
			Commands.SetFinancial(this);

			// For a container that is not a Chart, only the command table is set up, and Renderer
			// stays null.
			if (AttachedChart == null)
			{
				return;
			}

            AttachedChart.AllSeries.MarkerShape = MarkerShape.None;

            // Uses the Culture precedence: override first, then the chart's culture, then the
            // thread's culture.
            CurrencySymbol = Culture.NumberFormat.CurrencySymbol;

            // The renderer captures the settings objects as they are at this point, so a load that
            // replaces them should come before attaching.
            Renderer = new CompactedFinancialData(AttachedChart, DataBindingOptions, CompressionOptions, IntraDayOptions, Culture);

			PaletteStore.SavePaletteIfDirty();

			// After a load that set the flag, the plots are restored into the chart's extension
			// list instead of the galleries being attached to this instance.
			if (m_AddCurrency)
			{
                Galleries.RestorePlots(AttachedChart.Extensions, this);
				m_AddCurrency = false;
			}
			else
			{
                Galleries.Attach(this);
			}
        }
        //==============================
        private void FinishInit()
        {
			// Free the Palette event handler
			PaletteStore.ReleaseState();

            // And other things...
			Galleries.Attach(null);
			// Clearing Container makes IsAttached false from here on.
			Container = null;
			// Assumes Init ran before, since Commands is only created there.
			Commands.Detach();
			Commands = null;
            // Renderer is created only when attached to a Chart, so detaching from any other
            // container finds it null here.
            if (Renderer != null)
            {
                Renderer.RestoreCompactFormula();
            }
            Renderer = null;
			
			// Cleared last, after the renderer has been reset.
			AttachedChart = null;
		}
		//==============================
		private string GetActionText()
		{
			string rt = null;

			// Both None and any unlisted gallery map to "Configure_Financial"; the chosen id is
			// looked up in the localized resources before it is returned.
			switch (Gallery.Current)
			{
				case Galleries.Gallery.None:
				default:
					rt = "Configure_Financial";
					break;

				case Galleries.Gallery.Analytical:
					rt = "Configure_Analytical";
					break;

				case Galleries.Gallery.Renko:
					rt = "Configure_Renko";
					break;

				case Galleries.Gallery.ThreeLineBreak:
					rt = "Configure_3LBreak";
					break;

				case Galleries.Gallery.PointAndFigure:
					rt = "Configure_P&F";
					break;

				case Galleries.Gallery.Kagi:
					rt = "Configure_Kagi";
					break;
			}

			return ((IResourceProvider)this).GetString(rt);
		}
		//==============================
		private StringDictionary GetActionMap()
		{
			// A single entry, "EditChart", whose value is null.
			StringDictionary rt = new StringDictionary();
			rt.Add("EditChart", null);
			return rt;
		}
		#region IExtensionX members
		//==============================
        /// <include file='Financial.xml' path='//member[@name="P:DravoTec.WinForms.Financial.Financial.IExtensionX.ExtensionInfo"]/*' />
        //==============================
        ExtensionInfo IExtensionX.ExtensionInfo
        {
            get
            {
                // A new ExtensionInfo is built on each read, so ActionText follows the gallery
                // that is current at that moment.
                ExtensionInfo pExtensionInfo = new ExtensionInfo();

                pExtensionInfo.Name =  "Financial";
                pExtensionInfo.ActionText = GetActionText();
                pExtensionInfo.WizardPages = "DravoTec.Financial";
                pExtensionInfo.Version = (short)7;
                pExtensionInfo.Flags = ExtensionInfo.Flag.GalleryExtension;
				pExtensionInfo.ActionMap = GetActionMap();

				return pExtensionInfo;
            }
        }
		//==============================
        /// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IExtensionX.Attach(DravoTec.WinForms.Internal.IContainerX)"]/*' />
        //==============================
        bool IExtensionX.Attach(IContainerX pContainerX)
		{
			// A null container means detach: FinishInit tears down what Init built, and false is
			// returned.
			if (null == pContainerX)
			{
                FinishInit();
                return false;
			}

            // Otherwise, Init the extension
            //First Check License
            InitCheckLicense(pContainerX);

            //Now, we Init
            Init(pContainerX);

            //Return true to serialize data
            return true;
		}
		//==============================
        /// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IExtensionX.InitializeCommands(DravoTec.WinForms.Internal.CommandCollection)"]/*' />
        //==============================
        bool IExtensionX.InitializeCommands(CommandCollection pcmdcUser)
		{
			// Commands exist only while attached; both paths return false.
			if (IsAttached == false)
			{
				return false;
			}

			Commands.Attach(this, pcmdcUser);
			Galleries.InitializePlotCommands(this, pcmdcUser);
			Galleries.UpdateChartGallery();
			
			return false;
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IExtensionX.GetUIObjectFromString(System.String[])"]/*' />
		//==============================
		IUIObject IExtensionX.GetUIObjectFromString(string[] strarr)
		{
			// Dispatches on the first character of strarr[0], which is case-sensitive: 'C' and 'I'
			// parse strarr[1] as an index (Int32.Parse throws if it is not a number), 's' returns
			// the selected category, and any other character yields null; strarr[0] must be
			// non-empty.
			switch(strarr[0][0])
			{
				case 'C':
					return (Galleries.Analytical.LegendBox.Categories[Int32.Parse(strarr[1])]);
				case 'I':
					return (Galleries.Analytical.LegendBox.GetStudyItem(Int32.Parse(strarr[1])));
				case 's':
					return (Galleries.Analytical.LegendBox.SelectedCategory);
			}
			
			return (null);
		}
		#endregion
		#region IPaintX members
		//==============================
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IPaintX.PaintBackground(DravoTec.WinForms.Internal.IGraphicsEx,System.Drawing.Rectangle,System.Boolean,System.Int32,System.Int32)"]/*' />
		//==============================
		bool IPaintX.PaintBackground(IGraphicsEx pGfx, Rectangle clipRectangle, bool bPrinting, int iIndex, int iCount)
		{
			// When no inner paint handler is set, each paint stage reports false without drawing.
			return (PaintExtension != null ? PaintExtension.PaintBackground(pGfx,clipRectangle,bPrinting,iIndex,iCount) : false);
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IPaintX.PaintBefore(DravoTec.WinForms.Internal.IGraphicsEx,System.Drawing.Rectangle,System.Boolean,System.Int32,System.Int32)"]/*' />
		//==============================
		bool IPaintX.PaintBefore(IGraphicsEx pGfx, Rectangle clipRectangle, bool bPrinting, int iIndex, int iCount)
		{
			return (PaintExtension != null ? PaintExtension.PaintBefore(pGfx,clipRectangle,bPrinting,iIndex,iCount) : false);
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IPaintX.PaintAfter(DravoTec.WinForms.Internal.IGraphicsEx,System.Drawing.Rectangle,System.Boolean,System.Int32,System.Int32)"]/*' />
		//==============================
		bool IPaintX.PaintAfter(IGraphicsEx pGfx, Rectangle clipRectangle, bool bPrinting, int iIndex, int iCount)
		{
			return (PaintExtension != null ? PaintExtension.PaintAfter(pGfx,clipRectangle,bPrinting,iIndex,iCount) : false);
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IPaintX.PaintRecalc(DravoTec.WinForms.Internal.IGraphicsEx,System.Drawing.Rectangle,System.Boolean)"]/*' />
		//==============================
		bool IPaintX.PaintRecalc(IGraphicsEx pGfx, Rectangle rect, bool bPrinting)
		{
			return (PaintExtension != null ? PaintExtension.PaintRecalc(pGfx,rect,bPrinting) : false);
		}
		#endregion
		#region IDataX members
		//==============================
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IDataX.DataChanged"]/*' />
		//==============================
		bool IDataX.DataChanged()
		{
			// The binding's series numbers are refreshed before the galleries are notified, then
			// the renderer is flagged to compact again, and only then is the inner data handler
			// asked for its result.
			DataBindingOptions.UpdateSeriesNumber();
			Galleries.NotifyDataChanged();

			if (Renderer != null)
			{
				Renderer.MarkCompactionPending();
			}

			return (DataExtension != null ? DataExtension.DataChanged() : false);
		}
		#endregion
		#region IMouseX members
		//==============================
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IMouseX.MouseDown(System.Windows.Forms.MouseEventArgs)"]/*' />
		//==============================
		bool IMouseX.MouseDown(MouseEventArgs e)
		{
			// As with painting, mouse events go to the inner handler if one is set and otherwise
			// report false.
			return (MouseExtension != null ? MouseExtension.MouseDown(e) : false);
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IMouseX.MouseUp(System.Windows.Forms.MouseEventArgs)"]/*' />
		//==============================
		bool IMouseX.MouseUp(MouseEventArgs e)
		{
			return (MouseExtension != null ? MouseExtension.MouseUp(e) : false);
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.IMouseX.MouseMove(System.Windows.Forms.MouseEventArgs)"]/*' />
		//==============================
		bool IMouseX.MouseMove(MouseEventArgs e)
		{
			return (MouseExtension != null ? MouseExtension.MouseMove(e) : false);
		}
		#endregion
		#region ISupportInitialize
		//==============================
		// Those guys are used by the serializer to avoid CodeDom creating
		//one Financial Extension per property
		void ISupportInitialize.BeginInit()
		{
			// Calls nest; only the outermost EndInit brings the count back to zero.
			m_Count++;
		}
		//==============================
		void ISupportInitialize.EndInit()
		{
			// The chart's EndInit runs whenever a chart is attached, and it pairs with the
			// BeginInit that the Chart setter issues on the chart during designer initialization.
			m_Count--;

			// Initialize the child only after initializing the parent
			if (AttachedChart != null)
			{
				((ISupportInitialize)AttachedChart).EndInit();
			}
		}
		//==============================
		internal bool IsInitializingFromDesignerOutput
		{
			get
			{
				// For example, after BeginInit, BeginInit, EndInit the count is 1 and this is
				// still true.
				return (m_Count != 0);
			}
		}
		#endregion

		#region IResourceProvider members
		//==============================
		string IResourceProvider.GetString(string id)
		{
			// Resolves against the current Resources instance, which the Culture setter replaces.
			return Resources.GetString(id);
		}
		//==============================
		Bitmap IResourceProvider.GetBitmap(string id)
		{
			return Resources.GetBitmap(id);
		}
		//==============================
		Cursor IResourceProvider.GetCursor(string id)
		{
			return Resources.GetCursor(id);
		}
		#endregion
		
		//==============================
		// Public Properties
		//==============================
		[Browsable(false)]
		public Chart Chart
		{
			get{return AttachedChart;}

			set
			{
                // Assigning the chart that is already attached does nothing, so the extension is
                // never added twice.
                if(AttachedChart == value)
                {
                    return;
                }

				if (AttachedChart != null)
				{
                    // A gallery whose attributes type comes from this assembly belongs to this
                    // extension, so the old chart is reset to Bar before the extension leaves it.
                    if(this.HasPluggable())
					{
						AttachedChart.Gallery = DravoTec.WinForms.Gallery.Bar;
					}
                    
                    // The gallery plots are removed from the old chart's extension list before the
                    // extension itself is removed.
                    Galleries.RemovePlots(AttachedChart.Extensions);
					AttachedChart.Extensions.Remove(this);
				}

				// Assigning null only detaches.
				if (value == null)
				{
					return;
				}

				// During designer-generated initialization the new chart is put into its own
				// initialization state; EndInit on this extension later ends it.
				if (IsInitializingFromDesignerOutput)
				{
					((ISupportInitialize)value).BeginInit();
				}

				// The extension is added to the new chart before its gallery plots.
				value.Extensions.Add(this);

				Galleries.AddPlots(value.Extensions);
			}
		}
		//==============================
		[NotifyParentProperty(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Galleries Gallery
		{
			get{return Galleries;}
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="P:DravoTec.WinForms.Financial.Financial.DataBindingSettings"]/*' />
		//==============================
		[NotifyParentProperty(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public DataBindingSettings DataBindingSettings
		{
			get{return DataBindingOptions;}
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="P:DravoTec.WinForms.Financial.Financial.Compression"]/*' />
		//==============================
		[NotifyParentProperty(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public CompressionSettings Compression
		{
			get{return CompressionOptions;}
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="P:DravoTec.WinForms.Financial.Financial.ShowPanesTitle"]/*' />
		//==============================
		[DefaultValue(ShowPanesTitle.OnClick)]
		public ShowPanesTitle ShowPanesTitle
		{
			get{return PanesTitleMode;}
			set
			{
				// The value is stored only when it differs; nothing else is refreshed.
				if (PanesTitleMode != value)
				{
					PanesTitleMode = value;
				}
			}
		}
		//==============================
		/// <include file='Financial.xml' path='//member[@name="P:DravoTec.WinForms.Financial.Financial.Culture"]/*' />
		//==============================
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public CultureInfo Culture
		{
			get 
			{
				// The precedence is override, then the attached chart's culture, then
				// CultureInfo.CurrentCulture.
				return (CultureOverride != null ? CultureOverride : 
					   (AttachedChart != null ? AttachedChart.Culture : 
					   CultureInfo.CurrentCulture)); 
			}

			set
			{
				// Storing null clears the override, and the getter falls back to the chart's or
				// the thread's culture.
				CultureOverride = value;

				if (Renderer != null)
				{
					// The renderer receives the raw value, which may be null, not the resolved
					// culture.
					Renderer.SetCulture(value);
				}
				
				// A null value takes the symbol from the chart's or the thread's culture.
				CurrencySymbol = Culture.NumberFormat.CurrencySymbol;

                // A fresh resource set is created for each assignment and localized to the
                // assigned value.
                Resources = new LocalizedResources();
                Resources.SetCulture(value);
			}
		}
		//==============================
		public string GetPaletteName(string palette)
		{
			return DravoTec.WinForms.Financial.Internal.Palettes.ResolvePaletteName(palette);
		}
		//==============================
		// Internal Methods
		//==============================
		internal bool IsDesignMode
		{
			get {return DesignMode;}
		}
		//==============================
		internal bool IsAttached
        {
            get {return Container != null;}
        }
        //==============================
        internal bool IsZoomed
        {
            get {return m_isZoomed;}
			set {m_isZoomed = value;}
        }
		//==============================
        private bool m_isZoomed = false;
		//==============================
		private bool HasPluggable()
		{
			// True only when the chart's gallery attributes object exists and its type is declared
			// in the same assembly as this class; the caller must make sure a chart is attached.
			if(AttachedChart.GalleryAttributes != null &&
				AttachedChart.GalleryAttributes.GetType().Assembly == this.GetType().Assembly)
			{
				return true;
			}
			return false;
		}
		//==============================
		internal void RefreshLayout()
		{
			// Does nothing while detached; otherwise it asks the container's frame for a clean
			// layout pass.
			if (IsAttached)
			{
				Container.Frame.RecalcLayout(null, LayoutFlag.Clean);
			}
		}
		//==============================
		internal void ResetAnalytics()
		{
			Gallery.Analytical.ResetBarColors();
		}
		//==============================
		internal Palettes PaletteHandler
		{
			get {return PaletteStore;}
		}
        //==============================
        // Events
        //==============================
		/// <include file='Financial.xml' path='//member[@name="E:DravoTec.WinForms.Financial.Financial.InternalCommand"]/*' />
		public event FinancialCommandEventHandler InternalCommand;
		/// <include file='Financial.xml' path='//member[@name="E:DravoTec.WinForms.Financial.Financial.UserCommand"]/*' />
		public event FinancialCommandEventHandler UserCommand;
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.OnInternalCommand(DravoTec.WinForms.Financial.FinancialCommandEventArgs)"]/*' />
		protected internal virtual void OnInternalCommand(FinancialCommandEventArgs e)
		{
			// Raised only when there are subscribers; handlers can set Handled on the shared args.
			if (InternalCommand != null)
			{
				InternalCommand(this, e);
			}
		}
		/// <include file='Financial.xml' path='//member[@name="M:DravoTec.WinForms.Financial.Financial.OnUserCommand(DravoTec.WinForms.Financial.FinancialCommandEventArgs)"]/*' />
		protected internal virtual void OnUserCommand(FinancialCommandEventArgs e)
		{
			if (UserCommand != null)
			{
				UserCommand(this, e);
			}
		}
		//==============================
		// Commands methods
		//==============================
		internal int GetCommandIndex(FinCommandID id)
		{
			// These lookups go through the command table, which exists only between Init and
			// FinishInit.
			return Commands.GetCommandIndex(id);
		}
		//==============================
		internal Command GetCommand(FinCommandID id)
		{
			return Commands.GetCommand(id);
		}
		//==============================
		internal FinCommandID GetCommandIdAt(int id)
		{
			return Commands.GetCommandId(id);
		}
		//==============================
		internal void PrepareRandomData()
		{
			// Random data is requested only while attached.
			if (IsAttached)
			{
				((IDualData)AttachedChart).PrepareRandomDataIfNeeded();
			}
		}
		//==============================
		internal void AnalyticalInit()
		{
			// Studies read the binding's series indexes as they attach, so the binding is
			// brought up to the current data first.
			DataBindingOptions.UpdateSeriesNumber();
			DataBindingOptions.EnsureDefaultsApplied();
		}
		//==============================
		private string GetErrName(string err)
		{
			// For example, err "Range" gives "Error_Range_Descrip".
			return "Error_" + err + "_Descrip";
		}
		//==============================
		private string GetErrSolution(string err)
		{
			return "Error_" + err + "_Solution";
		}
		//==============================
		internal void SetValidationMessages(ValidationInfo pInfo, string err)
		{
			// Both messages come from the current localized resources, using the "_Descrip" and
			// "_Solution" ids built from the same error key.
			pInfo.ErrorMessageProblem = ((IResourceProvider)this).GetString(GetErrName(err));
			pInfo.ErrorMessageSolution = ((IResourceProvider)this).GetString(GetErrSolution(err));
		}
    }
}
