/*
 * Adapts a Windows Forms timer to IEventBinder: Bind creates and starts a timer that calls the
 * handler every time milliseconds, and Unbind stops, disposes and drops it.
 */
using System;
using System.Windows.Forms;

namespace DravoTec.WinForms.CategBar
{
	internal sealed class TickTimer : IEventBinder
	{

		private Timer timer;			// Timer raising the bound handler


		public TickTimer()
		{
		}


		void IEventBinder.Bind(int time, EventHandler handler)
		{
			timer = new Timer();
			timer.Interval = time;timer.Tick += handler;
				timer.Enabled = true;

		}


		void IEventBinder.Unbind()
		{
			if(timer != null)
			{
				timer.Enabled = false;
				timer.Dispose();
				timer = null;
			}
		}
	}
}
