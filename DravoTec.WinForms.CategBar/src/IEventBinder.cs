using System;

namespace DravoTec.WinForms.CategBar
{
	/// <summary>
	/// Unbind takes no argument, so it applies to whatever Bind registered.
	/// </summary>
	internal interface IEventBinder
	{
		void Bind(int time, EventHandler handler);

		void Unbind();
	}
}
