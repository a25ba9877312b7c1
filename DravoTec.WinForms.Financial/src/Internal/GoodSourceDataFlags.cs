using System;

namespace DravoTec.WinForms.Financial.Internal
{
    /// <summary>
    ///		<para>Specifies the constants, which indicate the possible selection for the series sourcedata.</para>
    /// </summary>
    [FlagsAttribute]
    public enum GoodSourceDataFlags :
        int
    {
        /// <summary>  
		/// <para>None</para>
        /// </summary>
        None = 0x00,
        /// <summary>  
		/// <para>Low Price</para>
        /// </summary>
        Low = 0x01,
        /// <summary>  
		/// <para>High Price</para>
        /// </summary>  
        High = 0x02,
        /// <summary>  
		/// <para>Close Price</para>
        /// </summary>  
        Close = 0x04,
        /// <summary>  
		/// <para>Open Price</para>
        /// </summary>  
        Open = 0x08,
        /// <summary>  
		/// <para>Volume</para>
        /// </summary>
        Volume = 0x10,
        /// <summary>  
		/// <para>All except Volume</para>
        /// </summary>
        AllNoVol = (Low | High | Close | Open ),
        /// <summary>  
		/// <para>All</para>
        /// </summary>
        All = (AllNoVol | Volume)
    }
}
