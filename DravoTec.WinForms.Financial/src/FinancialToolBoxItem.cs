/*
 * Designer toolbox entry: whenever a designer host is supplied, creating it delegates to the
 * linked-extension designer so that a Financial component is set up.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;
using System.Runtime.Serialization;

namespace DravoTec.WinForms.Financial
{
	[Serializable]
	public class FinancialToolBoxItem : ToolboxItem
	{
		public FinancialToolBoxItem() : base()
		{
		}
		/// <summary>
		/// Serialization constructor that rebuilds the item's state through Deserialize.
		/// </summary>
		private FinancialToolBoxItem(SerializationInfo info, StreamingContext context)
		{
			Deserialize(info, context);
		}
		protected override IComponent[] CreateComponentsCore(IDesignerHost host)
		{	
			// Without a host, base creation is used.
			if (host == null) return base.CreateComponentsCore (host);
			return LinkedExtensionDesigner.CreateComponentsCore(host, typeof(Financial));
		}
	}
}
