namespace DravoTec.WinForms.Financial
{
    /// <summary>
    ///	<para>Specifies the constants, which define selectable compression format.</para>
    /// </summary>
    public enum Compression :
        int
    {
        /// <summary> 
        ///	<para>Years</para>
        /// </summary>
        Year = 1,
        /// <summary> 
        /// <para>Quarters</para>
        /// </summary>
        Quarter = 2,
        /// <summary> 
        /// <para>Months</para>
        /// </summary>
        Month = 3,
        /// <summary> 
        /// <para>Weeks</para>
        /// </summary>
        Week = 4,
        /// <summary> 
        /// <para>Days</para>
        /// </summary>
        Day = 5,
        /// <summary> 
        /// <para>Hours</para>
        /// </summary>
        Hour = 6,
        /// <summary> 
        /// <para>30 minutes</para>
        /// </summary>
        Min30 = 7,
        /// <summary> 
        /// <para>15 minutes</para>
        /// </summary>
        Min15 = 8,
        /// <summary> 
        /// <para>10 minutes</para>
        /// </summary>
        Min10 = 9,
        /// <summary> 
        /// <para>5 minutes</para>
        /// </summary>
        Min5 = 10,
        /// <summary> 
        /// <para>1 minute</para>
        /// </summary>
        Min1 = 11,
    }
}
