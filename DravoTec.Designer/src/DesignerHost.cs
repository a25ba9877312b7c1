using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Data;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace DravoTec.Designer
{
	/// <summary>
	/// The chart designer as seen by the wizard (WizardController); ChartDesigner implements it.
	/// </summary>
	public interface IChartDesignerHost
	{
		Form InWindow { get; }
		string Category { get; }
		void NotifyExtensionsChanged();
		string[] GetDataFormatList();
		void RefreshData();
		object ExtractData(bool isControl, ref bool isCrosstab);
		void RenderData(IComponent target, bool isControl, string platform, object dataSource, bool isCrosstab);
		void RenderSample(IComponent target, string fileName);
		void CreateObject(object sender, EventArgs e);
		string ExtractSample(IComponent target, Type type);
		MemoryStream ExportSample(IComponent target, Type type);
		void ImportSample(IComponent target, Type type, MemoryStream stream);
		object ELDEVEXDesignerHost { get; }
		ComponentDesigner Designer { get; }
		IComponent Component { get; }
		IComponent Target { get; }
		Rectangle DialogBounds { get; }
	}

	/// <summary>
	/// A designer that a chart's component designer hands its verbs and smart-tag lists to.
	/// </summary>
	public interface IExternalDesigner
	{
		DesignerVerbCollection Verbs { get; }
		IComponent Component { get; set; }
		ComponentDesigner Designer { get; set; }
		DesignerActionListCollection GetActionLists(IList hostComponents);
		void RefreshActionList();
	}

	/// <summary>
	/// A drop-down list control of ExternalEditor: Init fills it, GetCurrentValue reads the choice.
	/// </summary>
	public interface IExternalEditor
	{
		bool Init(ITypeDescriptorContext context, IWindowsFormsEditorService editorService, object value);
		object GetCurrentValue(ITypeDescriptorContext context, IServiceProvider provider, object value);
	}

	/// <summary>
	/// Service a design host can offer through the component's site; ELDEVEXDesignerHostEmpty is
	/// the one used when the host offers none.
	/// </summary>
	public interface ISFXDesignerHostService
	{
		string BasePath { get; }
		string AssemblyFolder { get; }
		DesignerHostStyles Style { get; }
		DataTable BuildDesignHostDataTable(object designerObject);
		TypeConverter GetDataSourcesTypeConverter(out bool designer);
		LicenseInfo ReadLicense();
		Point ModifyWizardLocation(Point point);
	}

	[Flags]
	public enum DesignerHostStyles
	{
		None = 0,
		ResetCrosstab = 1,
	}

	/// <summary>
	/// A collection whose items are stored under one or more integer indexes.
	/// </summary>
	public interface IListPersist
	{
		int GetIndexes(out string[] names);
		void EnumeratedItemToIndex(object item, out int[] index, out object value);
		object ItemFromIndex(int[] index);
		void SetItem(int[] index, object value);
		void Clear();
	}

	[Flags]
	public enum PropertyCopyOptions
	{
		RemoveOriginal = 1,
		KeepDescriptorAttributes = 2,
		MakeBrowsable = 4,
	}
}
