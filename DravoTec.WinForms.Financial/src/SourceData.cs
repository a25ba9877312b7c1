namespace DravoTec.WinForms.Financial
{
    /// <summary>
	///		<para>Specifies the constants, which indicate the possible selection for the series sourcedata.</para>
    /// </summary>
    public enum SourceData :
    int
    {
        /// <summary>  
		/// <para>Low Price</para>
        /// </summary>
        LowPrice = -5,
        /// <summary>  
		/// <para>Open Price</para>
        /// </summary>  
        OpenPrice = -4,
        /// <summary>  
		/// <para>Close Price</para>
        /// </summary>  
        ClosePrice = -3,
        /// <summary>  
		/// <para>High Price</para>
        /// </summary>  
        HighPrice = -2,
        /// <summary>
		/// <para>Volume</para>
        /// </summary>
        Volume = -1
    }
}
