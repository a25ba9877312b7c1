using System;

namespace DravoTec.WinForms.Financial
{
    /// <summary>                                                    
    ///		<para>Specifies the constants, which define selectable IntradayType format.</para>
    /// </summary>
    public enum IntraDayType :
        int
    {
        /// <summary> 
        ///	<para>Single Day</para>
        /// </summary>
        SingleDay = 0,
        /// <summary> 
        ///	<para>Multiple Days</para>
        /// </summary>
        MultipleDay = 1
    }
}
