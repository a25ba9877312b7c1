namespace DravoTec.WinForms.Financial
{
    /// <summary>
    ///		<para>Specifies the constants, which indicate the possible selection for the IntradayInterval format.</para>
    /// </summary>
    public enum IntraDayInterval :
        int
    {
        /// <summary>
		///		<para>Two-hour</para>
        /// </summary>
        TwoHour = 0,
        /// <summary>
		///		<para>One-hour</para>
        /// </summary>
        OneHour = 1,
        /// <summary>
		///		<para>Forty-five minutes</para>
        /// </summary>
        Min45 = 2,
        /// <summary>
		///		<para>Thirty minutes</para>
        /// </summary>
        Min30 = 3,
        /// <summary>
		///		<para>Twenty minutes</para>
        /// </summary>
        Min20 = 4,
        /// <summary>
		///		<para>Fifteen minutes</para>
        /// </summary>
        Min15 = 5,
        /// <summary>
		///		<para>Ten minutes</para>
        /// </summary>
        Min10 = 6,
        /// <summary>
		///		<para>Five minutes</para>
        /// </summary>
        Min5 = 7,
    }
}
