namespace DravoTec.WinForms.Financial
{
    /// <summary>
    ///		<para>Specifies the constants, which indicate the possible selection for Price display.</para>
    /// </summary>
    public enum PriceDisplay :
        int
    {
        /// <summary>
		///		<para>No Price</para>
        /// </summary>
        None = 0,
        /// <summary>
		///		<para>Close</para>
        /// </summary>
        Close = 1,
        /// <summary>
		///		<para>High-Low-Close</para>
        /// </summary>
        HighLowClose = 2,
        /// <summary>
		///		<para>Open-High-Low-Close</para>
        /// </summary>
        OpenHighLowClose = 3,
        /// <summary>
		///		<para>Candle-Stick</para>
        /// </summary>
        CandleStick = 4,
    };
}
