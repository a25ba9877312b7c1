/*
 * Carries a command id and a Handled flag to subscribers of the financial command events; the id
 * is fixed at construction, and the flag starts false so each handler can mark the command as
 * dealt with.
 */
using System;
using System.Drawing.Design;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
    //*==========================================================================
    public sealed class FinancialCommandEventArgs : EventArgs
    {
		private int m_iID;
		/// <summary>
		/// Internal so the library can read the result straight after raising the event.
		/// </summary>
		internal bool HandledFlag;
		//==============================
		internal FinancialCommandEventArgs(int id)
		{
			m_iID		= id;
			HandledFlag	= false;
		}
		/// <include file='Financial.xml' path='//member[@name="P:DravoTec.WinForms.Financial.FinancialCommandEventArgs.Handled"]/*' />
		public bool Handled
		{
			get {return HandledFlag;}
			set {HandledFlag = value;}
		}
		/// <include file='Financial.xml' path='//member[@name="P:DravoTec.WinForms.Financial.FinancialCommandEventArgs.ID"]/*' />
		public int ID 
		{ 
			get{return m_iID;}
		}
    }
}
