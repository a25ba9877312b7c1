using System;

namespace DravoTec.WinForms.Financial
{
    /// <summary>
	///	<para>Specifies the constants, which define selectable Analytical Study format.</para>
    /// </summary>
    public enum AnalyticalStudy :
        int
    {
        /// <summary>
		///	<para>Unknown</para>
        /// </summary>
        Unknown = -1,
        /// <summary>  
		///	<para>Simple Moving Average</para>
        /// </summary> 
        SimpleMovingAverage = 0,
        /// <summary>  
		///	<para>Simple Moving Average 10</para>
        /// </summary>
        SimpleMovingAverage10 = 1,
        /// <summary>  
		/// <para>Simple Moving Average 50</para>
        /// </summary>
        SimpleMovingAverage50 = 2,
        /// <summary>  
		/// <para>Simple Moving Average 200</para>
        /// </summary>
        SimpleMovingAverage200 = 3,
        /// <summary>  
		/// <para>Exponential Moving Average</para>
        /// </summary>
        ExponentialMovingAverage = 4,
        /// <summary>  
		/// <para>Triangular Moving Average</para>
        /// </summary>
        TriangularMovingAverage = 5,
        /// <summary>  
		/// <para>Weighted Moving Average</para>
        /// </summary>
        WeightedMovingAverage = 6,
        /// <summary>  
		/// <para>Bollinger Bands</para>
        /// </summary>
        BollingerBands = 7,
        /// <summary>  
		/// <para>Envelopes</para>
        /// </summary>
        Envelopes = 8,
        /// <summary>  
		/// <para>Median Price</para>
        /// </summary>
        MedianPrice = 9,
        /// <summary>  
		/// <para>Typical Price</para>
        /// </summary>
        TypicalPrice = 10,
        /// <summary>  
		/// <para>Weighted Close</para>
        /// </summary>
        WeightedClose = 11,
        /// <summary>  
		/// <para>Volume</para>
        /// </summary>
        Volume = 12,
        /// <summary>  
		/// <para>Mass Index</para>
        /// </summary>
        MassIndex = 13,
        /// <summary>  
		/// <para>Price and Volume Trend</para>
        /// </summary>
        PriceAndVolumeTrend = 14,
        /// <summary>  
		/// <para>Volume Oscillator</para>
        /// </summary>
        VolumeOscillator = 15,
        /// <summary>  
		/// <para>Volatility Chaikins</para>
        /// </summary>
        VolatilityChaikins = 16,
        /// <summary>  
		/// <para>On Balance Volume</para>
        /// </summary>
        OnBalanceVolume = 17,
        /// <summary>  
		/// <para>Negative Volume Index</para>
        /// </summary>
        NegativeVolumeIndex = 18,
        /// <summary>  
		/// <para>Positive Volume Index</para>
        /// </summary>
        PositiveVolumeIndex = 19,
        /// <summary>  
		/// <para>Ease Of Movement</para>
        /// </summary>
        EaseOfMovement = 20,
        /// <summary>  
		/// <para>Williams %R</para>
        /// </summary>
        WilliamsR = 21,
        /// <summary>  
		/// <para>Average True Range</para>
        /// </summary>
        AverageTrueRange = 22,
        /// <summary>  
		/// <para>Commodity Channel Index</para>
        /// </summary>
        CommodityChannelIndex = 23,
        /// <summary>  
		/// <para>Stochastics</para>
        /// </summary>
        Stochastics = 24,
        /// <summary>  
		/// <para>Accumulation Distribution</para>
        /// </summary>
        AccumulationDistribution = 25,
        /// <summary>  
		/// <para>Chaikin Oscillator</para>
        /// </summary>
        ChaikinOscillator = 26,
        /// <summary>  
		/// <para>Money Flow Index</para>
        /// </summary>
        MoneyFlowIndex = 27,
        /// <summary>  
		/// <para>Standard Deviation</para>
        /// </summary>
        StandardDeviation = 28,
        /// <summary>  
		/// <para>Rate Of Change</para>
        /// </summary>
        RateOfChange = 29,
        /// <summary>  
		/// <para>Percentual Rate Of Change</para>
        /// </summary>
        PercentualRateOfChange = 30,
        /// <summary>  
		/// <para>Performance</para>
        /// </summary>
        Performance = 31,
        /// <summary>  
		/// <para>Momentum</para>
        /// </summary>
        Momentum = 32,
        /// <summary>  
		/// <para>Detrended Price Oscillator</para>
        /// </summary>
        DetrendedPriceOscillator = 33,
        /// <summary>  
		/// <para>Relative Strength Index</para>
        /// </summary>
        RelativeStrengthIndex = 34,
        /// <summary>  
		/// <para>Vertical Horizontal Filter</para>
        /// </summary>
        VerticalHorizontalFilter = 35,
        /// <summary>  
		/// <para>TRIX</para>
        /// </summary>
        TRIX = 36,
        /// <summary>  
		/// <para>MACD</para>
        /// </summary>
        MACD = 37,
    }
}
