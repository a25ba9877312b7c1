using System;

namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// Data of the Annotations InternalCommand and UserCommand events: the command pressed (a
	/// sub-command index added to its id). A handler of InternalCommand that sets Handled stops the
	/// built-in action.
	/// </summary>
	public class AnnotationCommandEventArgs : EventArgs
	{
		private int command;
		private bool handled;

		public AnnotationCommandEventArgs(int command)
		{
			this.command = command;
		}

		public int Command
		{
			get { return command; }
		}

		public bool Handled
		{
			get { return handled; }
			set { handled = value; }
		}
	}

	public delegate void AnnotationCommandEventHandler(object sender, AnnotationCommandEventArgs e);
}
