using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using Microsoft.Win32;
using Xunit;

namespace DravoTec.Designer.Tests
{
	public class ExternalEditorTests
	{
		/// <summary>The edited object: a chart's properties that have a drop-down editor.</summary>
		public sealed class EditedChart
		{
			public object Border { get; set; }
			public object Background { get; set; }
			public Gallery Gallery { get; set; }
			public string Palette { get; set; }
			public string RenderFormat { get; set; }
		}

		/// <summary>Shows the drop-down by reading its list, and picks an item when told to.</summary>
		sealed class DropDown : ITypeDescriptorContext, IServiceProvider, IWindowsFormsEditorService
		{
			readonly object instance;
			readonly PropertyDescriptor property;
			readonly string pick;
			public readonly List<string> Listed = new List<string>();

			public DropDown(object instance, string propertyName, string pick)
			{
				this.instance = instance;
				property = TypeDescriptor.GetProperties(instance)[propertyName];
				this.pick = pick;
			}

			public object Edit(object value)
			{
				return new ExternalEditor().EditValue(this, this, value);
			}

			public void DropDownControl(Control control)
			{
				ListBox list = (ListBox)control.Controls[0];
				foreach (object item in list.Items)
					Listed.Add(item.ToString());
				if (pick != null)
					list.SelectedItem = pick;
			}
			public void CloseDropDown() { }
			public DialogResult ShowDialog(Form dialog) { return DialogResult.Cancel; }

			public object GetService(Type serviceType) { return serviceType == typeof(IWindowsFormsEditorService) ? this : null; }
			public IContainer Container { get { return null; } }
			public object Instance { get { return instance; } }
			public PropertyDescriptor PropertyDescriptor { get { return property; } }
			public void OnComponentChanged() { }
			public bool OnComponentChanging() { return true; }
		}

		[Theory]
		[InlineData("Border", 2, "Simple Border", "Image Skin")]
		[InlineData("Background", 3, "Solid Color", "Image")]
		[InlineData("Gallery", 3, "Lines", "Pie")]
		[InlineData("Palette", 25, "Default", "Schemes4.Black & Blue 1")]
		public void TheEditorsListTheirOptions(string property, int count, string first, string last)
		{
			DropDown dropDown = new DropDown(new EditedChart(), property, null);
			dropDown.Edit("Default");

			Assert.Equal(count, dropDown.Listed.Count);
			Assert.Equal(first, dropDown.Listed[0]);
			Assert.Equal(last, dropDown.Listed[count - 1]);
		}

		[Fact]
		public void TheWriterEditorListsTheWritersOfTheRegistry()
		{
			using (ProductKey product = new ProductKey())
			{
				product.Key.CreateSubKey(@"OutputWriters\PDF").Close();
				DropDown dropDown = new DropDown(new EditedChart(), "RenderFormat", null);
				dropDown.Edit("Image");

				// Mono's registry gives subkey names in lower case.
				Assert.Equal(new[] { "Auto", ".NET", "Image", "PDF" }, dropDown.Listed, StringComparer.OrdinalIgnoreCase);
			}
		}

		[Fact]
		public void APickedOptionIsTheNewValueAndNoPickKeepsTheOldOne()
		{
			object border = new object();

			Assert.Equal(Gallery.Pie, new DropDown(new EditedChart(), "Gallery", "Pie").Edit(Gallery.Lines));
			Assert.Equal(Gallery.Lines, new DropDown(new EditedChart(), "Gallery", null).Edit(Gallery.Lines));
			Assert.Equal("Schemes.Classic", new DropDown(new EditedChart(), "Palette", "Schemes.Classic").Edit("Default"));
			Assert.Same(border, new DropDown(new EditedChart(), "Border", null).Edit(border));
		}
	}
}
