namespace DravoTec.WinForms.Financial.Internal
{
    /// <summary>
	///		<para>Defines methods which could restrict SourceData selection in Custom Studies editing.</para>
    /// </summary>
	public interface IDataSeriesRequirements
    {
        /// <summary>  
		/// <para>Gets the required sourcedata flags.</para>
        /// </summary>
		GoodSourceDataFlags RequiredDataSeries { get; }
    }
}
