using System;

namespace DravoTec.WinForms.CategBar
{
	/// <summary>
	/// Unbind takes no id, so it applies to whatever Bind registered.
	/// </summary>
	internal interface IEventBinder
	{
		void Bind(int id, EventHandler handler);

		void Unbind();
	}
}
