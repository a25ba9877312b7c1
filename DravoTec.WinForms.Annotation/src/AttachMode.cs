namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// How an annotation object is tied to the chart: not at all, by one point (Attach(dx, dy)) or
	/// by two corners that stretch with the chart (Attach(dxLeft, dyTop, dxRight, dyBottom)).
	/// </summary>
	public enum AttachMode
	{
		None = 0,
		Point = 1,
		Elastic = 2,
	}
}
