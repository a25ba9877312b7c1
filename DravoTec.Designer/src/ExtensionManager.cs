/*
 * Builds a borderless dialog that lists the chart extensions registered under a local-machine
 * registry key, lets the user tick them, and turns the ticked, installed ones into components.
 * Launch creates the form and calls DoLaunch, which reads settings from the key and calls
 * ParseRegistryAndAddExtensionKeyToTempKey to build ExtensionItem records for the current
 * namespace segment. DoLaunch then shows the dialog and, on OK, loads each chosen assembly,
 * creates the class, adds it to the container and writes the choices back through
 * SaveSelectedExtensions. While the dialog is open, OnSelectionChanged and OnDrawItem share
 * m_selectedItem, m_hotIndex and m_bInEvents to lay a detail panel over the selected row. When
 * CheckForNew is set, a worker thread queries a web service and passes its results back to the UI
 * thread to append items that are not installed.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Globalization;
using System.Drawing.Imaging;
using System.Drawing.Drawing2D;
using System.ComponentModel.Design;
using System.ComponentModel;
using System.Threading;
using System.IO;
using System.Reflection;
using Microsoft.Win32;

namespace DravoTec.Designer
{
	#region ExtensionManager

	#region ExtensionManager:Class:public
	/// <summary>
	/// Dialog that lets the user choose the extensions added to a chart.
	/// </summary>
	public class ExtensionManager : ShadowedForm
	{
		#region Fields
		/// <summary>
		/// Item whose details fill m_panelSelection; set in OnSelectionChanged, and compared by
		/// OnDrawItem to pick the row that gets the panel instead of normal drawing.
		/// </summary>
		private ExtensionItem m_selectedItem;
		private string m_aboutReferencesUrl;
		private string m_aboutExtensionUrl;
		private string m_serviceUrl;
		/// <summary>
		/// Read from the CheckForNew value, which defaults to true; decides whether
		/// OnExtensionManagerLoaded starts the service query.
		/// </summary>
		private bool m_checkForNew;

		private IContainer m_components;
		private CheckBox m_checkShowAutomatically;
		private ListBox m_extensionList;
		private Panel m_panelSelection;
		private Label m_labelDescription;
		private LinkLabel m_linkMore;
		private CheckBox m_checkBoxUse;
		/// <summary>
		/// Re-entry guard held while OnSelectionChanged rebuilds rows; the selection, draw and
		/// checkbox events that this raises return at once while it is true.
		/// </summary>
		private bool m_bInEvents;
		private Label m_labelTitle;
		private LinkLabel m_linkLabelCancel;
		private Label m_labelKind;
		/// <summary>
		/// Date passed to the web service; read from LastInfoFromService, replaced with the current
		/// UTC time after new items arrive, and saved back on OK.
		/// </summary>
		private DateTime m_dateLastInfo;
		private LinkLabel m_linkLabelAboutExtensions;
		private PictureBox m_imageSelected;
		/// <summary>
		/// Badge drawn after the names of IsNew items; loaded in DoLaunch just before the dialog is
		/// shown.
		/// </summary>
		private Image m_imageNew;
		/// <summary>
		/// Only true while OnSelectionChanged re-inserts the selected row; OnMeasureItem then gives
		/// that row the panel's height.
		/// </summary>
		private bool m_suppressCheckEvent;
		/// <summary>
		/// Index of the row currently measured tall for the panel, or -1 before the first
		/// selection; lets a repeated selection return early and lets the old row be shrunk back.
		/// </summary>
		private int m_hotIndex = -1;
		/// <summary>
		/// Filled by the worker thread in ProcessInfo and read on the UI thread by
		/// AppendNewExtension, which clears it afterwards.
		/// </summary>
		private ExtensionService.ExtensionInfo[] m_newExtensionInfo;
		private LinkLabel m_linkNotReferenced;
		private Label m_labelNotInstalled;
		private LinkLabel m_linkLabelOk;
		#endregion

		#region Constructors
		/// <summary>
		/// Ctor
		/// </summary>
		public ExtensionManager()
		{
			InitializeComponent();
			// Fallback for the service query when the registry holds no readable
			// LastInfoFromService value.
			m_dateLastInfo = new DateTime(2005, 1, 1);
			Icon = new Icon(typeof(ChartDesigner),
				"Res.charticon.ico");
			Moveable = true;
			AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
			AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
		}
		#endregion

		#region Methods

		#region Methods:Public:static

		#region Methods:Public:static:Launch
		/// <summary>
		/// Shows the ExtensionManager as a dialog.
		/// </summary>
		/// <returns></returns>
		public static IComponent[] Launch(ITypeResolutionService typeResolution, IContainer container, Type componentType, bool newChart)
		{
			ExtensionManager em = new ExtensionManager();
			// Returns null when the dialog is skipped or cancelled; otherwise an array of the
			// created components, which may be empty.
			return em.DoLaunch(typeResolution, container, componentType, newChart);
		}
		#endregion

		#endregion

		#region Methods:Private:non-virtual

		#region Methods:Private:non-virtual:Launch
		private IComponent[] DoLaunch(ITypeResolutionService typeResolution, IContainer container, Type componentType, bool newChart)
		{
			int n;
			bool showUI;
			string subKeyName;
			ExtensionItem[] itemInfos;
			bool hasReferenceProblem, hasUnresolvedReferences;
			IComponent[] components;
			IComponent[] result;
			int nCreated = 0;
			// The same path is handed to SaveSelectedExtensions, which reopens it for writing.
			string extensionsSubKeyName = String.Format(CultureInfo.InvariantCulture, "{0}\\Extensions", ProductInfo.RegistryPath);
			RegistryKey extensionsKey = null;

			try
			{
				// OpenSubKey gives null for a missing key; an exception is reported here and the
				// method then falls through to return null.
				extensionsKey = Registry.LocalMachine.OpenSubKey(extensionsSubKeyName);
			}
			catch (Exception e)
			{
				MessageBox.Show(
					String.Format(CultureInfo.CurrentCulture, "Can not read extension information from the registry.\n{0}", e.Message),
					"Error ...", 
					MessageBoxButtons.OK,
					MessageBoxIcon.Error);
			}

			if(extensionsKey != null)
			{
				n = extensionsKey.SubKeyCount;
				// Expected as the "True"/"False" text that SaveSelectedExtensions writes; a
				// missing value counts as false.
				showUI = Boolean.Parse((string)extensionsKey.GetValue("ShowUI", Boolean.FalseString));

				// The dialog is skipped when there are no extension subkeys, or for a new chart
				// when ShowUI is off; for an existing chart it is shown whatever ShowUI says.
				if ((!showUI && newChart) || n == 0)
				{
					extensionsKey.Close();
					return null;
				}

				m_aboutExtensionUrl = (string)extensionsKey.GetValue("AboutExtensions");
				m_aboutReferencesUrl = (string)extensionsKey.GetValue("AboutReferences");
				m_serviceUrl = (string)extensionsKey.GetValue("ServiceUrl");
				m_checkForNew = Boolean.Parse((string)extensionsKey.GetValue("CheckForNew", Boolean.TrueString));

				try
				{
					// A missing value makes DateTime.Parse throw; the catch keeps the date set in
					// the constructor.
					m_dateLastInfo = DateTime.Parse((string)extensionsKey.GetValue("LastInfoFromService"), CultureInfo.InvariantCulture);
				}
				catch
				{
				}
				// This segment filters subkeys by their Platform value and is inserted into every
				// assembly and class name through MergeNames.
				subKeyName = 
					WizardController.ExtractNamespaceSegment("DravoTec", componentType.FullName);
				itemInfos = 
					ParseRegistryAndAddExtensionKeyToTempKey(
						extensionsKey, typeResolution, subKeyName, newChart, n);

				this.m_imageNew = new Bitmap(typeof(ExtensionManager), "Res.new.gif");

				m_extensionList.Items.AddRange(itemInfos);

				m_checkShowAutomatically.Checked = showUI;

				//
				//	Don't allow to cancel when the dialog is shown upon a drop.
				//
				m_linkLabelCancel.Visible = !newChart;

				// ShowDialog blocks; the Load handler picks the first row and may start the
				// service query.
				if (ShowDialog() == DialogResult.OK)
				{
					this.m_imageNew.Dispose();
					// The items are re-read from the list because rows appended from the service
					// and changed check marks live only there.
					n = m_extensionList.Items.Count;
					itemInfos = new ExtensionItem[n];
					m_extensionList.Items.CopyTo(itemInfos, 0);
					//
					//	Create a real array for the returning IComponent's
					//
					hasReferenceProblem = false;
					hasUnresolvedReferences = false;
					// Sized for every item; nCreated counts the filled slots, and the array is
					// trimmed to that count further down.
					components = new IComponent[n];
					nCreated = 0;
					foreach (ExtensionItem info in itemInfos)
					{
						// Items appended from the service are never installed, so they are never
						// loaded here.
						if (!info.IsChecked || !info.IsInstalled)
						{
							continue;
						}
						IComponent component = null;
						try
						{
							//
							//	Load the assembly
							//
							AssemblyName name = new AssemblyName(MergeNames(info.AssemblyName, subKeyName));
							typeResolution.ReferenceAssembly(name);
							try
							{
								Assembly asm = typeResolution.GetAssembly(name);
								//
								//	Create the extension
								//
								component = asm.CreateInstance(MergeNames(info.ClassName, subKeyName)) as IComponent;
								// A build mismatch of either assembly only raises the warning; the
								// created component is still kept.
								if (!DateTimeHelper.IsCurrentBuild(componentType.Assembly) || !DateTimeHelper.IsCurrentBuild(asm))
								{
									hasReferenceProblem = true;
								}
							}
							catch
							{
								// Fallback when the resolution service cannot supply the assembly:
								// it is loaded directly and always flagged. If this also throws,
								// the outer catch reports it and component stays null.
								Assembly asm = Assembly.Load(name);
								component = asm.CreateInstance(MergeNames(info.ClassName, subKeyName)) as IComponent;
								hasReferenceProblem = true;
							}
						}
						catch (Exception e)
						{
							MessageBox.Show(
								String.Format(CultureInfo.CurrentCulture, "Can not load extension: {0}\n{1}", info.Name, e.Message),
								"Error ...",
								MessageBoxButtons.OK,
								MessageBoxIcon.Error);
						}
						if (!info.ReferencesResolved)
						{
							hasUnresolvedReferences = true;
						}
						// CreateInstance gives null for an unknown type, and the cast gives null
						// for a type that is not an IComponent; such items are dropped without a
						// message.
						if (component != null)
						{
							components[nCreated++] = component;
						}
					}
					// Runs for every item in the list, including unchecked ones and those added
					// from the service.
					SaveSelectedExtensions(extensionsSubKeyName, itemInfos, newChart);

					//
					//	Build the final component array
					//
					result = new IComponent[nCreated];
					Array.Copy(components, result, nCreated);

					// With no container the components are returned without being added anywhere.
					if (container != null)
					{
						foreach (IComponent created in result)
						{
							container.Add(created);
						}
					}

					// One warning dialog is shown however many extensions were flagged.
					if (hasReferenceProblem || hasUnresolvedReferences)
					{
						WarnAboutReferenceProblem warning = new WarnAboutReferenceProblem();
						warning.ShowDialog();
					}

					return result;
				}
				else
				{
					return null;
				}
			}

			return null;
		}
		#endregion

		#region Methods:Private:non-virtual:ParseRegistryAndAddExtensionKeyToTempKey
		/// <summary>
		/// Turns each subkey into an ExtensionItem, drops items whose Platform value lacks the
		/// segment, and probes the assembly to set IsInstalled and ReferencesResolved. It closes
		/// extensionsKey before returning, so the caller must not use that key afterwards. Kept
		/// items are packed to the front of a scratch array that is then trimmed.
		/// </summary>
		private ExtensionItem[] ParseRegistryAndAddExtensionKeyToTempKey(
			RegistryKey extensionsKey,
			ITypeResolutionService typeResolution, 
			string subClassName, 
			bool newChart,
			int n)
		{
			ExtensionItem[] tmpInfos;
			bool referenceProblem;

			// Substring test on the parent key's ReferenceProblem text; for example,
			// "WinForms,WebForms" with segment "WebForms" gives true.
			referenceProblem = (((string)extensionsKey.GetValue("ReferenceProblem", String.Empty)).Contains(subClassName));


			string[] subKeyNames = extensionsKey.GetSubKeyNames();
			ExtensionItem[] itemInfos = new ExtensionItem[n];

			int nRealCount = 0;
			for (int n1 = 0 ; n1 < n ; n1++)
			{
				RegistryKey subKey = extensionsKey.OpenSubKey(subKeyNames[n1]);
				ExtensionItem info = new ExtensionItem();

				info.Name = subKeyNames[n1];
				info.Description = (string)subKey.GetValue("Description");
				// Without an Assembly value the subkey name serves as the short assembly name.
				info.AssemblyName = (string)subKey.GetValue("Assembly", subKeyNames[n1]);
				info.ClassName = (string)subKey.GetValue("ClassName");
				info.MoreUrl= (string)subKey.GetValue("MoreUrl");

				// Saved check marks are restored only for a new chart; for an existing chart every
				// item starts unchecked.
				info.IsChecked = newChart ? Boolean.Parse((string)subKey.GetValue("Use", Boolean.FalseString)) : false;
				info.IsNew = Boolean.Parse((string)subKey.GetValue("IsNew", Boolean.FalseString));
				// The Icon value is read as binary bytes, the same form SaveSelectedExtensions
				// writes through IconToReg.
				info.Icon = RegToIcon((byte[])subKey.GetValue("Icon"));
				info.IsNewControl = Boolean.Parse((string)subKey.GetValue("NewControl", Boolean.FalseString));
				info.IsCombinable = Boolean.Parse((string)subKey.GetValue("Combinable", Boolean.FalseString));

				string platform = (string)subKey.GetValue("Platform", "WinForms,WebForms");
				subKey.Close();

				// Substring match: segment "WinForms" is found in the default "WinForms,WebForms",
				// but a Platform of "WebForms" gives -1 and the item is skipped.
				bool validPlatform = platform.IndexOf(subClassName) >= 0;

				if (!validPlatform)
				{
					continue;
				}

				AssemblyName name = new AssemblyName(MergeNames(info.AssemblyName, subClassName));
				Assembly asm = null;
				try
				{
					// The WebForms segment loads the assembly directly; other segments go through
					// the type resolution service. Any failure leaves asm null.
					if (subClassName == "WebForms")
					{
						asm = Assembly.Load(name);
					}
					else
					{
						asm = typeResolution.GetAssembly(name);
					}
				}
				catch { }

				// Usual case: installed and resolved both follow from whether the assembly loaded.
				// For an existing chart with a recorded reference problem, resolution also needs a
				// path from GetPathOfAssembly.
				if (newChart || !referenceProblem)
				{
					info.IsInstalled = info.ReferencesResolved = (asm != null);
				}
				else
				{
					string Ref = null;
					if (asm != null)
					{
						name = asm.GetName();
						Ref = typeResolution.GetPathOfAssembly(name);
						info.IsInstalled = true;
					}
					info.ReferencesResolved = (Ref != null);
				}

				// Only kept items advance nRealCount; with 5 subkeys of which 2 are for another
				// platform, the returned array holds 3 items.
				itemInfos[nRealCount++] = info;
			}
			extensionsKey.Close();
			//
			//	Copy the real array and return it
			//
			n = nRealCount;
			tmpInfos = new ExtensionItem[nRealCount];
			Array.Copy(itemInfos, tmpInfos, n);
			itemInfos = tmpInfos;
			return itemInfos;
		}
		#endregion

		#region Methods:Private:non-virtual:SaveSelectedExtensions
		/// <summary>
		/// Reopens the extensions key for writing and returns without saving if that throws. A
		/// missing subkey, as for service items, is created with the item's metadata; Use is
		/// written only for a new chart. Each item's icon is disposed once saved, then ShowUI and
		/// the service date are stored on the parent key.
		/// </summary>
		private void SaveSelectedExtensions(string AssemblyKey, ExtensionItem[] itemInfos, bool newChart)
		{
			RegistryKey rkeyExtBase;		// HKLM/.../Extensions
			RegistryKey rkeyToOpen;			// The currently selected extension
			ExtensionItem itemTemp;				// the current extension

			try
			{
				rkeyExtBase = Registry.LocalMachine.OpenSubKey(AssemblyKey, true);
			}
			catch
			{
				return;
			}
			foreach (ExtensionItem info in itemInfos)
			{
				itemTemp = info;
				rkeyToOpen = rkeyExtBase.OpenSubKey(itemTemp.Name, true);

				if (rkeyToOpen == null)
				{
					rkeyToOpen = rkeyExtBase.CreateSubKey(itemTemp.Name);
					WriteToReg(rkeyToOpen, "Name", itemTemp.Name);
					WriteToReg(rkeyToOpen, "Description", itemTemp.Description);
					WriteToReg(rkeyToOpen, "AssemblyName", itemTemp.AssemblyName);
					WriteToReg(rkeyToOpen, "Name", itemTemp.Name);
					WriteToReg(rkeyToOpen, "MoreUrl", itemTemp.MoreUrl);
					// Stored as PNG bytes; skipped when the item has no icon or encoding fails.
					WriteToReg(rkeyToOpen, "Icon", IconToReg(itemTemp.Icon));
					WriteToReg(rkeyToOpen, "InNew", false);
				}

				if (newChart)
				{
					// Stored as "True"/"False" text so Boolean.Parse can read it back in
					// ParseRegistryAndAddExtensionKeyToTempKey.
					rkeyToOpen.SetValue("Use", itemTemp.IsChecked.ToString());
				}
				rkeyToOpen.Close();

				if (itemTemp.Icon != null)
				{
					itemTemp.Icon.Dispose();
				}
			}

			RegistryKey rkeyBase = rkeyExtBase;
			rkeyBase.SetValue("ShowUI", m_checkShowAutomatically.Checked.ToString());
			// Invariant format matches the invariant parse in DoLaunch.
			rkeyBase.SetValue("LastInfoFromService", m_dateLastInfo.ToString(CultureInfo.InvariantCulture));
			rkeyBase.Close();
		}
		#endregion

		#region Methods:Private:non-visual

		#region Methods:Private:non-visual:RegToIcon
		/// <summary>
		/// Decodes the base64 text sent by the service into bytes and hands them to the byte
		/// overload; null or malformed text gives null.
		/// </summary>
		private Bitmap RegToIcon(string iconStr)
		{
			if (iconStr != null)
			{
				try
				{
					byte[] code = Convert.FromBase64String(iconStr);
					if (code != null)
						return RegToIcon(code);
				}
				catch
				{
				}
			}
			return null;
		}
		#endregion

		#region Methods:Private:non-visual:IconToReg
		/// <summary>
		/// Encodes the bitmap as PNG in memory, rewinds the stream and copies it into an array of
		/// exactly its length; any exception gives null.
		/// </summary>
		private byte[] IconToReg(Bitmap b)
		{
			if ((b != null))
			{
				try
				{
					Stream stream = new MemoryStream();
					b.Save(stream, ImageFormat.Png);
					stream.Flush();
					byte[] aArray = new byte[stream.Length];
					stream.Position = 0;
					stream.Read(aArray, 0, aArray.Length);
					stream.Close();

					return aArray;
				}
				catch
				{
				}
			}
			return null;
		}
		#endregion

		#region Methods:Private:non-visual:RegToIcon
		/// <summary>
		/// Builds a bitmap from the stored bytes; null or undecodable data gives null instead of an
		/// exception.
		/// </summary>
		private Bitmap RegToIcon(Byte[] iconByte)
		{
			if (iconByte != null)
			{
				try
				{
					Stream stream = new MemoryStream(iconByte, false);
					Bitmap bitmap = new Bitmap(stream);
					stream.Close();
					return bitmap;
				}
				catch
				{
				}
			}
			return null;
		}
		#endregion

		#region Methods:Private:non-visual:MergeNames
		string MergeNames(string className, string segment)
		{
			// Builds "DravoTec.{segment}.{name}"; for segment "WinForms" and name "Gauge" this
			// gives "DravoTec.WinForms.Gauge". The same form serves both assembly and class names.
			return String.Format(CultureInfo.InvariantCulture, "DravoTec.{0}.{1}", segment, className);
		}
		#endregion

		#region Methods:Private:non-visual:WriteToReg
		/// <summary>
		/// A null string writes nothing, so absent metadata leaves no value behind.
		/// </summary>
		private void WriteToReg(RegistryKey subKey, string name, string value)
		{
			if (value != null)
			{
				subKey.SetValue(name, value);
			}
		}
		#endregion

		#region Methods:Private:non-visual:WriteToReg
		/// <summary>
		/// Stored as the "True"/"False" text form, like the other flags.
		/// </summary>
		private void WriteToReg(RegistryKey subKey, string name, bool value)
		{
			subKey.SetValue(name, value.ToString());
		}
		#endregion

		#region Methods:Private:non-visual:WriteToReg
		/// <summary>
		/// Byte arrays are stored as binary values; null writes nothing.
		/// </summary>
		private void WriteToReg(RegistryKey subKey, string name, byte[] value)
		{
			if (value != null)
			{
				subKey.SetValue(name, value);
			}
		}
		#endregion

		#endregion

		#region Handlers

		#region Handlers:Private:non-visual

		#region Handlers:Private:non-visual:OnItemCheck
		private void OnItemCheck(object sender, ItemCheckEventArgs e)
		{
			ExtensionItem info = (ExtensionItem)m_extensionList.Items[e.Index];
			info.IsChecked = (e.NewValue == CheckState.Checked);
		}
		#endregion

		#region Handlers:Private:non-visual:OnMeasureItem
		/// <summary>
		/// The list is owner-draw variable, so this runs for every inserted row: normal rows get 4
		/// extra pixels, while the row re-inserted under the flag takes the panel's height so the
		/// panel fits over it.
		/// </summary>
		private void OnMeasureItem(object sender, MeasureItemEventArgs e)
		{
			if (m_suppressCheckEvent == false)
			{
				e.ItemHeight += 4;
			}
			else
			{
				e.ItemHeight = m_panelSelection.Height;
			}
		}
		#endregion

		#region Handlers:Private:non-visual:OnSelectionChanged
		/// <summary>
		/// Moves the detail panel to the newly selected row. A click inside the checkbox-sized
		/// corner of an installed row also toggles its check. The row is then removed and
		/// re-inserted so it is measured tall, and the previous hot row is re-inserted so it
		/// shrinks back. Assumes a row is selected.
		/// </summary>
		private void OnSelectionChanged(object sender, EventArgs e)
		{
			int index;
			Rectangle rect;
			if (m_bInEvents)
			{
				return;
			}
			index = m_extensionList.SelectedIndex;
			if (index == m_hotIndex)
			{
				return;
			}
			m_bInEvents = true;
			m_extensionList.BeginUpdate();
			//
			//	Update the panel selection to the current extension selected
			//
			m_selectedItem = (ExtensionItem)m_extensionList.SelectedItem;
			if (m_selectedItem.IsInstalled)
			{
				// The row's top-left area sized like m_checkBoxUse, which sits at (1,1) inside the
				// panel, so this is where the panel's checkbox appears.
				rect = m_extensionList.GetItemRectangle(index);
				rect.Width = m_checkBoxUse.Width;
				rect.Height = m_checkBoxUse.Height;

				if (rect.Contains(m_extensionList.PointToClient(System.Windows.Forms.Control.MousePosition)))
				{
					SetSelection(!m_selectedItem.IsChecked);
				}
			}
			// With the list as parent, the location set in OnDrawItem is in list coordinates.
			m_panelSelection.Parent = m_extensionList;
			m_checkBoxUse.Visible = m_selectedItem.IsInstalled;
			m_checkBoxUse.Checked = m_selectedItem.IsChecked;
			m_labelTitle.Text = m_selectedItem.Name;
			m_labelDescription.Text = m_selectedItem.Description;

			m_linkNotReferenced.Visible = m_selectedItem.IsInstalled && !m_selectedItem.ReferencesResolved;
			m_labelNotInstalled.Visible = !m_selectedItem.IsInstalled;
			m_imageSelected.Image = m_selectedItem.Icon;
			this.m_suppressCheckEvent = true;
			// Removing and re-inserting forces MeasureItem again; the SelectedIndexChanged raised
			// by resetting the index is ignored through m_bInEvents.
			m_extensionList.Items.RemoveAt(index);
			m_extensionList.Items.Insert(index, m_selectedItem);
			m_extensionList.SelectedIndex = index;
			this.m_suppressCheckEvent = false;
			if (m_hotIndex != -1)
			{
				object item = m_extensionList.Items[m_hotIndex];
				m_extensionList.Items.RemoveAt(m_hotIndex);
				m_extensionList.Items.Insert(m_hotIndex, item);
			}
			m_extensionList.EndUpdate();
			m_hotIndex = index;
			m_bInEvents = false;
		}
		#endregion

		#region Handlers:Private:non-visual:OnDrawItem
		/// <summary>
		/// The selected row is not painted; the panel is moved over its bounds instead. Other rows
		/// get a background, a flat checkbox for installed items only, the name, and the new-badge.
		/// Nothing is drawn while OnSelectionChanged is rebuilding rows.
		/// </summary>
		private void OnDrawItem(object sender, DrawItemEventArgs e)
		{
			if (m_bInEvents)
			{
				return;
			}

			ExtensionItem info = (ExtensionItem)m_extensionList.Items[e.Index];

			if ((m_selectedItem != null) && (m_selectedItem == info))
			{
				//
				//	Update the panel selection
				//
				m_panelSelection.Location = e.Bounds.Location;
				m_panelSelection.Width = e.Bounds.Width;
				m_panelSelection.Show();
				return;
			}

			if ((e.State & DrawItemState.Selected) == 0)
			{ //if the item is selected, don't draw anything

				using (Brush backBrush = new SolidBrush(e.BackColor))
				{
					e.Graphics.FillRectangle(backBrush, e.Bounds);									//draw the background
				}
				
				Rectangle rect = e.Bounds;
				rect.Size = SystemInformation.MenuCheckSize;
				if (info.IsInstalled)
				{
					ControlPaint.DrawCheckBox(e.Graphics, rect,
						(ButtonState.Flat | (info.IsChecked ? ButtonState.Checked : ButtonState.Normal)));	//the CheckBox
				}

				Rectangle textRect = e.Bounds;									//we'll use this rectangle to draw the text
				// The text starts 2 pixels after the checkbox area even when no box is drawn, so
				// all names line up.
				textRect.X += rect.Width + 2;							//next to the CheckBox

				using (Brush textBrush = new SolidBrush(e.ForeColor))
				{
					using (StringFormat strFormat = new StringFormat(StringFormat.GenericDefault))
					{
						strFormat.LineAlignment = StringAlignment.Center;
						strFormat.Alignment = StringAlignment.Near;

						e.Graphics.DrawString(
							info.Name,						//the text
							e.Font,							//the font
							textBrush,						//the brush
							textRect,						//the area available
							strFormat);						//the formatting
					}
				}
				if (m_imageNew != null && info.IsNew)
				{
					SizeF size = e.Graphics.MeasureString(info.Name, e.Font);
					Size textSize = size.ToSize();
					// The badge sits right after the measured name, centred vertically: with top
					// 20, bottom 40 and image height 10 its y is (20 + 40 - 10) / 2 = 25.
					e.Graphics.DrawImageUnscaled(m_imageNew,
						textRect.X + textSize.Width,
						(e.Bounds.Y + e.Bounds.Bottom - m_imageNew.Height) / 2);
				}
			}
			return;
		}
		#endregion

		#region Handlers:Private:non-visual:SetSelection
		/// <summary>
		/// Checking a non-combinable item first unchecks every non-combinable item, so this path
		/// leaves at most one of them checked; combinable items keep their marks. The selected
		/// item's own flag is set last, after the loop may have cleared it.
		/// </summary>
		private void SetSelection(bool bSelect)
		{
			if (!m_selectedItem.IsCombinable && bSelect)
			{
				foreach (ExtensionItem itemTemp in m_extensionList.Items)
				{
					if (itemTemp.IsCombinable == false)
						itemTemp.IsChecked = false;

				}
				m_extensionList.Refresh();
			}
			m_selectedItem.IsChecked = bSelect;
		}
		#endregion

		#region Handlers:Private:non-visual:OnCheckBoxCheckChanged
		/// <summary>
		/// OnSelectionChanged sets m_checkBoxUse.Checked to mirror the item; the guard stops that
		/// assignment from calling SetSelection again.
		/// </summary>
		private void OnCheckBoxCheckChanged(object sender, EventArgs e)
		{
			if (m_bInEvents)
			{
				return;
			}
			if (m_selectedItem != null)
			{
				SetSelection(m_checkBoxUse.Checked);
			}
		}
		#endregion

		#region Handlers:Private:non-visual:OnLinkMoreClick
		private void OnLinkMoreClick(object sender, LinkLabelLinkClickedEventArgs e)
		{
			if (m_selectedItem != null)
			{
				// User clicked on a link inside the text, navigate to it!
				DesignerUtilities.OpenInBrowser(m_selectedItem.MoreUrl);
			}
		}
		#endregion

		#region Handlers:Private:non-visual:OnLinkAboutReferencesClick
		/// <summary>
		/// Opens the AboutReferences URL read from the registry, only while an item is selected.
		/// </summary>
		private void OnLinkAboutReferencesClick(object sender, LinkLabelLinkClickedEventArgs e)
		{
			if (m_selectedItem != null)
			{
				// User clicked on a link inside the text, navigate to it!
				DesignerUtilities.OpenInBrowser(m_aboutReferencesUrl);
			}
		}
		#endregion

		#region Handlers:Private:non-visual:OnLinkAboutExtensionsClick
		private void OnLinkAboutExtensionsClick (object sender, LinkLabelLinkClickedEventArgs e)
		{
			// User clicked on a link inside the text, navigate to it!
			DesignerUtilities.OpenInBrowser(m_aboutExtensionUrl);
		}
		#endregion

		#region Handlers:Private:non-visual:OnExtensionManagerLoaded
		/// <summary>
		/// When the Extension Manager is loaded ask the information from the service !!!
		/// </summary>
		private void OnExtensionManagerLoaded (object sender, EventArgs e)
		{
			int n = 0;
			// Selects the first checked item, or the first item when none is checked. An empty
			// list, as when every subkey is for the other platform, selects nothing.
			int selected = 0;
			foreach (ExtensionItem itemtemp in m_extensionList.Items)
			{
				if (itemtemp.IsChecked == true)
				{
					selected = n;
					break;
				}

				n++;
			}
			if (m_extensionList.Items.Count > 0)
			{
				m_extensionList.SelectedIndex = selected;
				// Covers the case where setting SelectedIndex raised no change event; if it did,
				// this call returns early because index already equals m_hotIndex.
				OnSelectionChanged(this, EventArgs.Empty);
			}

			if (this.m_checkForNew)
			{
				// The query runs off the UI thread so the dialog stays responsive while the
				// service answers.
				new Thread(new ThreadStart(ProcessInfo)).Start();
			}
		}
		#endregion

		#region Handlers:Private:non-visual:OnOk
		private void OnOk(object sender, LinkLabelLinkClickedEventArgs e)
		{
			// Ends ShowDialog with OK, the only result after which DoLaunch creates components.
			this.DialogResult = System.Windows.Forms.DialogResult.OK;
			Close();
		}
		#endregion

		#region Handlers:Private:non-visual:OnCancel
		private void OnCancel(object sender, LinkLabelLinkClickedEventArgs e)
		{
			this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			Close();
		}
		#endregion

		#region Handlers:Private:non-visual:ProcessInfo
		/// <summary>
		/// Runs on the worker thread. Every exception, such as a failed request, is swallowed and
		/// the list is simply not extended. Results are handed to AppendNewExtension through
		/// BeginInvoke, because list box items must be changed on the UI thread.
		/// </summary>
		private void ProcessInfo()
		{
			try
			{
				PopulateListDelegate handler = new PopulateListDelegate(AppendNewExtension);
				//
				//	Query the service
				//
				ExtensionService.WebService service = new ExtensionService.WebService();
				service.Url = m_serviceUrl;
				this.m_newExtensionInfo = service.GetExtensionInfo(m_dateLastInfo);
				if (this.m_newExtensionInfo != null)
				{
					this.BeginInvoke(handler);
				}
			}
			catch{}
		}
		#endregion

		#region Handlers:Private:non-visual:AppendNewExtension
		/// <summary>
		/// Appends one row per service result, marked new, not installed and unresolved, so no
		/// checkbox is drawn and DoLaunch never loads it. Such rows have no assembly name, so
		/// SaveSelectedExtensions creates their subkeys without one.
		/// </summary>
		private void AppendNewExtension()
		{
			//
			//	Add all new extensions to the list
			//
			foreach (ExtensionService.ExtensionInfo extension in this.m_newExtensionInfo)
			{
				ExtensionItem info = new ExtensionItem();

				info.Name = extension.name;
				info.ClassName = extension.className;
				info.Description = extension.description;
				info.MoreUrl = extension.moreUrl;
				info.Icon = RegToIcon(extension.uuCodedIcon);
				info.IsCombinable = extension.combinable;
				info.IsNewControl = extension.newControl;
				info.IsNew = true;
				info.ReferencesResolved = false;
				info.IsInstalled = false;

				m_extensionList.Items.Add(info);
			}
			//
			//	Store a new last call value
			//
			m_dateLastInfo = DateTime.UtcNow;
			m_newExtensionInfo = null;
		}
		#endregion

		#endregion

		#endregion

		#endregion

		#region Properties
		/// <summary>
		/// Returns the font resource that should be used for the caption.
		/// </summary>
		protected override Font CaptionFont
		{
			// Returns the bold 8.25 point Tahoma font of m_labelTitle.
			get { return m_labelTitle.Font; }
		}
		#endregion

		#region Overrides
		protected override void Dispose(bool disposing)
		{
			if (disposing && (m_components != null))
			{
				m_components.Dispose();
			}
			base.Dispose(disposing);
		}
		#endregion

		#region InitializeComponent
		/// <summary>
		/// Lays out the controls; the list is owner-draw variable so MeasureItem and DrawItem fire,
		/// and the selection panel starts hidden until OnDrawItem shows it.
		/// </summary>
		private void InitializeComponent()
		{
			this.m_linkLabelAboutExtensions = new System.Windows.Forms.LinkLabel();
			this.m_labelKind = new System.Windows.Forms.Label();
			this.m_linkLabelCancel = new System.Windows.Forms.LinkLabel();
			this.m_checkShowAutomatically = new System.Windows.Forms.CheckBox();
			this.m_extensionList = new System.Windows.Forms.ListBox();
			this.m_panelSelection = new System.Windows.Forms.Panel();
			this.m_imageSelected = new System.Windows.Forms.PictureBox();
			this.m_linkNotReferenced = new System.Windows.Forms.LinkLabel();
			this.m_labelTitle = new System.Windows.Forms.Label();
			this.m_checkBoxUse = new System.Windows.Forms.CheckBox();
			this.m_linkMore = new System.Windows.Forms.LinkLabel();
			this.m_labelDescription = new System.Windows.Forms.Label();
			this.m_labelNotInstalled = new System.Windows.Forms.Label();
			this.m_linkLabelOk = new System.Windows.Forms.LinkLabel();
			this.m_panelSelection.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.m_imageSelected)).BeginInit();
			this.SuspendLayout();
			// 
			// m_linkLabelAboutExtensions
			// 
			this.m_linkLabelAboutExtensions.AutoSize = true;
			this.m_linkLabelAboutExtensions.BackColor = System.Drawing.Color.Transparent;
			this.m_linkLabelAboutExtensions.LinkArea = new System.Windows.Forms.LinkArea(0, 25);
			this.m_linkLabelAboutExtensions.LinkColor = System.Drawing.Color.FromArgb(((int)(((byte)(83)))), ((int)(((byte)(123)))), ((int)(((byte)(219)))));
			this.m_linkLabelAboutExtensions.Location = new System.Drawing.Point(430, 18);
			this.m_linkLabelAboutExtensions.Name = "linkLabel1";
			this.m_linkLabelAboutExtensions.Size = new System.Drawing.Size(132, 13);
			this.m_linkLabelAboutExtensions.TabIndex = 2;
			this.m_linkLabelAboutExtensions.TabStop = true;
			this.m_linkLabelAboutExtensions.Text = "About Chart LORSANIA Extensions";
			this.m_linkLabelAboutExtensions.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.OnLinkAboutExtensionsClick);
			// 
			// m_labelKind
			// 
			this.m_labelKind.AutoSize = true;
			this.m_labelKind.BackColor = System.Drawing.Color.Transparent;
			this.m_labelKind.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.m_labelKind.Location = new System.Drawing.Point(13, 13);
			this.m_labelKind.Name = "label1";
			this.m_labelKind.Size = new System.Drawing.Size(254, 19);
			this.m_labelKind.TabIndex = 0;
			this.m_labelKind.Text = "Available Chart LORSANIA  Extensions";
			// 
			// m_linkLabelCancel
			// 
			this.m_linkLabelCancel.AutoSize = true;
			this.m_linkLabelCancel.BackColor = System.Drawing.Color.Transparent;
			this.m_linkLabelCancel.LinkArea = new System.Windows.Forms.LinkArea(0, 7);
			this.m_linkLabelCancel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
			this.m_linkLabelCancel.LinkColor = System.Drawing.Color.FromArgb(((int)(((byte)(83)))), ((int)(((byte)(123)))), ((int)(((byte)(219)))));
			this.m_linkLabelCancel.Location = new System.Drawing.Point(500, 268);
			this.m_linkLabelCancel.Name = "m_linkLabelCancel";
			this.m_linkLabelCancel.Size = new System.Drawing.Size(35, 13);
			this.m_linkLabelCancel.TabIndex = 4;
			this.m_linkLabelCancel.TabStop = true;
			this.m_linkLabelCancel.Text = "&Cancel";
			this.m_linkLabelCancel.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.OnCancel);
			// 
			// m_checkShowAutomatically
			// 
			this.m_checkShowAutomatically.AutoSize = true;
			this.m_checkShowAutomatically.BackColor = System.Drawing.Color.Transparent;
			this.m_checkShowAutomatically.Location = new System.Drawing.Point(16, 269);
			this.m_checkShowAutomatically.Name = "m_checkShowAutomatically";
			this.m_checkShowAutomatically.Size = new System.Drawing.Size(309, 17);
			this.m_checkShowAutomatically.TabIndex = 3;
			this.m_checkShowAutomatically.Text = "&Show this screen when a Chart is dropped from the Toolbox";
			this.m_checkShowAutomatically.UseVisualStyleBackColor = false;
			// 
			// m_extensionList
			// 
			this.m_extensionList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable;
			this.m_extensionList.FormattingEnabled = true;
			this.m_extensionList.IntegralHeight = false;
			this.m_extensionList.Location = new System.Drawing.Point(15, 39);
			this.m_extensionList.Name = "m_extensionList";
			this.m_extensionList.Size = new System.Drawing.Size(552, 218);
			this.m_extensionList.TabIndex = 1;
			this.m_extensionList.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.OnDrawItem);
			this.m_extensionList.SelectedIndexChanged += new System.EventHandler(this.OnSelectionChanged);
			this.m_extensionList.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.OnMeasureItem);
			// 
			// m_panelSelection
			// 
			this.m_panelSelection.BackColor = System.Drawing.SystemColors.Highlight;
			this.m_panelSelection.Controls.Add(this.m_imageSelected);
			this.m_panelSelection.Controls.Add(this.m_linkNotReferenced);
			this.m_panelSelection.Controls.Add(this.m_labelTitle);
			this.m_panelSelection.Controls.Add(this.m_checkBoxUse);
			this.m_panelSelection.Controls.Add(this.m_linkMore);
			this.m_panelSelection.Controls.Add(this.m_labelDescription);
			this.m_panelSelection.Controls.Add(this.m_labelNotInstalled);
			this.m_panelSelection.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.m_panelSelection.Location = new System.Drawing.Point(14, 129);
			this.m_panelSelection.Margin = new System.Windows.Forms.Padding(3, 3, 3, 1);
			this.m_panelSelection.Name = "m_panelSelection";
			this.m_panelSelection.Size = new System.Drawing.Size(553, 76);
			this.m_panelSelection.TabIndex = 6;
			this.m_panelSelection.Visible = false;
			// 
			// m_imageSelected
			// 
			this.m_imageSelected.Location = new System.Drawing.Point(6, 20);
			this.m_imageSelected.Name = "m_imageSelected";
			this.m_imageSelected.Size = new System.Drawing.Size(48, 48);
			this.m_imageSelected.TabIndex = 6;
			this.m_imageSelected.TabStop = false;
			// 
			// m_linkNotReferenced
			// 
			this.m_linkNotReferenced.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.m_linkNotReferenced.LinkArea = new System.Windows.Forms.LinkArea(0, 21);
			this.m_linkNotReferenced.LinkColor = System.Drawing.SystemColors.HighlightText;
			this.m_linkNotReferenced.Location = new System.Drawing.Point(492, 4);
			this.m_linkNotReferenced.Margin = new System.Windows.Forms.Padding(0, 3, 3, 3);
			this.m_linkNotReferenced.Name = "m_linkNotReferenced";
			this.m_linkNotReferenced.Size = new System.Drawing.Size(61, 29);
			this.m_linkNotReferenced.TabIndex = 3;
			this.m_linkNotReferenced.TabStop = true;
			this.m_linkNotReferenced.Text = "Reference Problem ...";
			this.m_linkNotReferenced.Visible = false;
			this.m_linkNotReferenced.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.OnLinkAboutReferencesClick);
			// 
			// m_labelTitle
			// 
			this.m_labelTitle.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.m_labelTitle.AutoSize = true;
			this.m_labelTitle.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.m_labelTitle.Location = new System.Drawing.Point(17, 1);
			this.m_labelTitle.Margin = new System.Windows.Forms.Padding(1, 3, 3, 3);
			this.m_labelTitle.Name = "m_labelTitle";
			this.m_labelTitle.Size = new System.Drawing.Size(28, 13);
			this.m_labelTitle.TabIndex = 1;
			this.m_labelTitle.Text = "Title";
			// 
			// m_checkBoxUse
			// 
			this.m_checkBoxUse.AutoSize = true;
			this.m_checkBoxUse.Location = new System.Drawing.Point(1, 1);
			this.m_checkBoxUse.Margin = new System.Windows.Forms.Padding(3, 3, 1, 1);
			this.m_checkBoxUse.Name = "m_checkBoxUse";
			this.m_checkBoxUse.Size = new System.Drawing.Size(15, 14);
			this.m_checkBoxUse.TabIndex = 0;
			this.m_checkBoxUse.CheckedChanged += new System.EventHandler(this.OnCheckBoxCheckChanged);
			// 
			// m_linkMore
			// 
			this.m_linkMore.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.m_linkMore.AutoSize = true;
			this.m_linkMore.LinkArea = new System.Windows.Forms.LinkArea(0, 8);
			this.m_linkMore.LinkColor = System.Drawing.SystemColors.HighlightText;
			this.m_linkMore.Location = new System.Drawing.Point(492, 57);
			this.m_linkMore.Name = "m_linkMore";
			this.m_linkMore.Size = new System.Drawing.Size(42, 13);
			this.m_linkMore.TabIndex = 4;
			this.m_linkMore.TabStop = true;
			this.m_linkMore.Text = "More ...";
			this.m_linkMore.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.OnLinkMoreClick);
			// 
			// m_labelDescription
			// 
			this.m_labelDescription.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.m_labelDescription.Location = new System.Drawing.Point(61, 21);
			this.m_labelDescription.Margin = new System.Windows.Forms.Padding(3, 2, 1, 3);
			this.m_labelDescription.Name = "m_labelDescription";
			this.m_labelDescription.Size = new System.Drawing.Size(424, 52);
			this.m_labelDescription.TabIndex = 2;
			this.m_labelDescription.Text = "Description";
			// 
			// m_labelNotInstalled
			// 
			this.m_labelNotInstalled.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.m_labelNotInstalled.Location = new System.Drawing.Point(492, 4);
			this.m_labelNotInstalled.Name = "m_labelNotInstalled";
			this.m_labelNotInstalled.Size = new System.Drawing.Size(55, 29);
			this.m_labelNotInstalled.TabIndex = 7;
			this.m_labelNotInstalled.Text = "Not Installed";
			// 
			// m_linkLabelOk
			// 
			this.m_linkLabelOk.AutoSize = true;
			this.m_linkLabelOk.BackColor = System.Drawing.Color.Transparent;
			this.m_linkLabelOk.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.m_linkLabelOk.LinkArea = new System.Windows.Forms.LinkArea(0, 6);
			this.m_linkLabelOk.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
			this.m_linkLabelOk.LinkColor = System.Drawing.Color.FromArgb(((int)(((byte)(83)))), ((int)(((byte)(123)))), ((int)(((byte)(219)))));
			this.m_linkLabelOk.Location = new System.Drawing.Point(548, 268);
			this.m_linkLabelOk.Name = "m_linkLabelOk";
			this.m_linkLabelOk.Size = new System.Drawing.Size(21, 15);
			this.m_linkLabelOk.TabIndex = 5;
			this.m_linkLabelOk.TabStop = true;
			this.m_linkLabelOk.Text = "&OK";
			this.m_linkLabelOk.UseCompatibleTextRendering = true;
			this.m_linkLabelOk.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.OnOk);
			// 
			// ExtensionManager
			// 
			this.AcceptButton = this.m_linkLabelOk;
			this.CancelButton = this.m_linkLabelCancel;
			this.ClientSize = new System.Drawing.Size(586, 323);
			this.Controls.Add(this.m_linkLabelCancel);
			this.Controls.Add(this.m_linkLabelOk);
			this.Controls.Add(this.m_linkLabelAboutExtensions);
			this.Controls.Add(this.m_panelSelection);
			this.Controls.Add(this.m_extensionList);
			this.Controls.Add(this.m_labelKind);
			this.Controls.Add(this.m_checkShowAutomatically);
			this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "ExtensionManager";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Chart LORSANIA Extension Manager";
			this.Load += new System.EventHandler(this.OnExtensionManagerLoaded);
			this.m_panelSelection.ResumeLayout(false);
			this.m_panelSelection.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.m_imageSelected)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}

		#endregion

		#region Types

		#region Types:Class:private
		/// <summary>
		/// Mutable record for one list row; the same instance is changed by the handlers and read
		/// back by DoLaunch after the dialog closes.
		/// </summary>
		private class ExtensionItem
		{
			public string Name;
			public string Description;
			public string AssemblyName;
			public string ClassName;
			public string MoreUrl;
			public Bitmap Icon;
			public bool IsNewControl;
			public bool IsCombinable;
			public bool IsChecked;
			public bool IsNew;
			/// <summary>
			/// For installed items, false means the assembly loaded but its project reference could
			/// not be confirmed; drives the reference warning and link.
			/// </summary>
			public bool ReferencesResolved;
			/// <summary>
			/// True only when the assembly loaded during parsing; uninstalled rows show no checkbox
			/// and are never created.
			/// </summary>
			public bool IsInstalled;

			public override string ToString()
			{
				return Name;
			}
		}
		#endregion

		#region Types:Delegates:private
		/// <summary>
		/// Argument-free callback passed to BeginInvoke so AppendNewExtension runs on the UI
		/// thread.
		/// </summary>
		delegate void PopulateListDelegate();
		#endregion

		#endregion

		#endregion

	}
	#endregion

	#endregion
}
