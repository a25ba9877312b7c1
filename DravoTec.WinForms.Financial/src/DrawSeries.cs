namespace DravoTec.WinForms.Financial
{
    /// <summary>
	///	<para>Specifies the constants, which indicate the possible selection for the series drawentity.</para>
    /// </summary>
    public enum DrawSeries :
    int
    {
        /// <summary>  
		/// <para>Low Price</para>
        /// </summary>
        LowPrice = SourceData.LowPrice,
        /// <summary>  
		/// <para>Open Price</para>
        /// </summary>  
        OpenPrice = SourceData.OpenPrice,
        /// <summary>  
		/// <para>Close Price</para>
        /// </summary>  
        ClosePrice = SourceData.ClosePrice,
        /// <summary>  
		/// <para>High Price</para>
        /// </summary>  
        HighPrice = SourceData.HighPrice,
        /// <summary>
		/// <para>Custom Price</para>
        /// </summary> 
        CustomPrice = 0
    }
}
