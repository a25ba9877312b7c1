/*
 * Carries a Type and a main Assembly to event handlers, which may set Object to hand back an
 * instance created for that type.
 */
using System;
using System.Reflection;

namespace DravoTec.Designer.Internal
{
	public class CreateSerializedObjectEventArgs : EventArgs
	{
		Type type;
		Assembly mainAssembly;
		object obj;
		public CreateSerializedObjectEventArgs(Type type, Assembly mainAssembly)
		{
			this.type = type;
			this.mainAssembly = mainAssembly;
		}
		public Type Type
		{
			get
			{
				return type;
			}
		}
		public Assembly MainAssembly
		{
			get
			{
				return mainAssembly;
			}
		}
		/// <summary>
		/// Stays null unless some handler assigns it.
		/// </summary>
		public object Object
		{
			get
			{
				return obj;
			}
			set
			{
				this.obj = value;
			}
		}
	}
}
