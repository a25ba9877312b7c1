namespace DravoTec.WinForms.Financial
{
    /// <summary>
    /// <para>Specifies the constants, which define selectable time interval format.</para>
    /// </summary>
    public enum MarketTime :
        int
    {
        /// <summary>
        /// <para>Custom</para>
        /// </summary>
        Custom = 0,
        /// <summary>
        /// <para>7:00 AM</para>  
        /// </summary>
        SevenAM = 14,
        /// <summary>
        /// <para>7:30 AM</para>  
        /// </summary>
        SevenThirtyAM = 15,
        /// <summary>
        /// <para>8:00 AM</para>  
        /// </summary>
        EightAM = 16,
        /// <summary>
        /// <para>8:30 AM</para>  
        /// </summary>
        EightThirtyAM = 17,
        /// <summary>
        /// <para>9:00 AM</para>  
        /// </summary>
        NineAM = 18,
        /// <summary>
        /// <para>9:30 AM</para>  
        /// </summary>
        NineThirtyAM = 19,
        /// <summary>
        /// <para>10:00 AM</para>  
        /// </summary>
        TenAM = 20,
        /// <summary>
        /// <para>10:30 AM</para>  
        /// </summary>
        TenThirtyAM = 21,
        /// <summary>
        /// <para>11:00 AM</para>  
        /// </summary>
        ElevenAM = 22,
        /// <summary>
        /// <para>11:30 AM</para>  
        /// </summary>
        ElevenThirtyAM = 23,
        /// <summary>
        /// <para>12:00 PM</para>  
        /// </summary>
        TwelvePM = 24,
        /// <summary>
        /// <para>12:30 PM</para>  
        /// </summary>
        TwelveThirtyPM = 25,
        /// <summary>
        /// <para>1:00 PM</para>  
        /// </summary>
        OnePM = 26,
        /// <summary>
        /// <para>1:30 PM</para>  
        /// </summary>
        OneThirtyPM = 27,
        /// <summary>
        /// <para>2:00 PM</para>  
        /// </summary>
        TwoPM = 28,
        /// <summary>
        /// <para>2:30 PM</para>  
        /// </summary>
        TwoThirtyPM = 29,
        /// <summary>
        /// <para>3:00 PM</para>  
        /// </summary>
        ThreePM = 30,
        /// <summary>
        /// <para>3:30 PM</para>  
        /// </summary>
        ThreeThirtyPM = 31,
        /// <summary>
        /// <para>4:00 PM</para>  
        /// </summary>
        FourPM = 32,
        /// <summary>
        /// <para>4:30 PM</para>  
        /// </summary>
        FourThirtyPM = 33,
        /// <summary>
        /// <para>5:00 PM</para>  
        /// </summary>
        FivePM = 34,
        /// <summary>
        /// <para>5:30 PM</para>  
        /// </summary>
        FiveThirtyPM = 35,
        /// <summary>
        /// <para>6:00 PM</para>  
        /// </summary>
        SixPM = 36,
        /// <summary>
        /// <para>6:30 PM</para>  
        /// </summary>
        SixThirtyPM = 37,
        /// <summary>
        /// <para>7:00 PM</para>  
        /// </summary>
        SevenPM = 38,
    }
}
