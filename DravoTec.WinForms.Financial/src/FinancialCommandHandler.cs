namespace DravoTec.WinForms.Financial
{
    /// <summary>
    ///		<para>Represents the method that will handle financial command.</para>
    /// </summary>
    ///	<param name="sender"><para>The source of the event.</para></param>
    /// <param name="e"><para>An <see cref="FinancialCommandEventArgs"/> object that contains the event data.</para></param>
    public delegate void FinancialCommandEventHandler( object sender, FinancialCommandEventArgs e );
}
