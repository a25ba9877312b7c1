namespace DravoTec.WinForms.Financial
{
    /// <summary>
    /// <para>Specifies the constants, which indicate the possible selection for Analytical Drawing</para>
    /// </summary>
    public enum AnalyticalDrawing :
         int
    {
        /// <summary>
        /// <para>Unknown</para>
        /// </summary>
        Unknown = -1,
        /// <summary>  
        /// <para>Gann Fan</para>
        /// </summary>  
        GannFan = 0,
        /// <summary>  
        /// <para>Fibonacci Arcs</para>
        /// </summary>
        FibonacciArcs = 1,
        /// <summary>  
        ///	<para>Fibonacci Fan</para>
        /// </summary>
        FibonacciFan = 2,
        /// <summary>  
        /// <para>Fibonacci Retracement</para>
        /// </summary>
        FibonacciRetracement = 3,
        /// <summary>  
        /// <para>Fibonacci Time Zones</para>
        /// </summary>
        FibonacciTimeZones = 4,
        /// <summary>  
        /// <para>Midpoint Tirone Levels</para>
        /// </summary>
        MidpointTironeLevels = 5,
        /// <summary>  
        /// <para>Mean Tirone Levels</para>
        /// </summary>
        MeanTironeLevels = 6,
        /// <summary>  
        /// <para>Speed Resistance Lines</para>
        /// </summary>
        SpeedResistanceLines = 7,
        /// <summary>  
        /// <para>Quadrant Lines</para>
        /// </summary>
        QuadrantLines = 8,
        /// <summary>  
        /// <para>Trend Line</para>
        /// </summary>
        TrendLine = 9,
    }
}
