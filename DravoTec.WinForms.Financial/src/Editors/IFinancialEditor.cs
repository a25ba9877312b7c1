/*
 * Declares an editor contract: TryEditValue takes the Windows Forms editor service and returns a
 * bool; EditValue takes a service provider and returns an object.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms.Design;

namespace DravoTec.WinForms.Financial.Editors
{
    internal interface IFinancialEditor
    {
        bool TryEditValue( ITypeDescriptorContext context,	IWindowsFormsEditorService edSvc,	object value );
        object EditValue( ITypeDescriptorContext context, IServiceProvider provider, object value );
    }
}
