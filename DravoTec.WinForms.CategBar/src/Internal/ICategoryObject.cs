using System.ComponentModel;
using System.Drawing;

using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar.Internal
{
	
	/// <summary>
	/// Interface which allows detailed item contained in a <see cref="Category"/> to refer to
	/// a category list.
	/// </summary>
	public interface ICategoryObject
	{
		/// <summary>Text of the item</summary>
		string Text
		{
			// Measured by CalcMinSize and painted as the item label.
			get;set;
		}

		/// <summary>
		/// Caller-defined data; not read by the paint code.
		/// </summary>
		object Tag
		{
			get;set;
		}

		/// <summary>Image of item</summary>
		int Picture
		{
			// An index into the icon painter, not an image object.
			get;set;
		}

		///<summary>Whether the item has a check mark next to it</summary>
		bool Checked
		{
			get;set;
		}

		///<summary>What object the item is owned by</summary>
		ICategoryObject Parent
		{
			// Null for top-level items.
			get;
		}

		///<summary>Whether the object should be painted with a check mark next to it</summary>
		bool CheckBox
		{
			// When set, the text is shifted past the check box in list view.
			get; set;
		}

		///<summary>Whether the object can be selected by mouse</summary>
		bool Selectable
		{
			get; set;
		}

		///<summary>Calculate the minimal dimentions needed for display of item</summary>
		Size CalcMinSize(
			IGraphicsEx gx, Font font, string text
			);
	}
}
