namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// The corner of a balloon its tail comes from, in clockwise order (AnnotationBalloon turns it
	/// by adding or taking one, modulo 4).
	/// </summary>
	public enum BalloonTailCorner
	{
		TopLeft = 0,
		TopRight = 1,
		BottomRight = 2,
		BottomLeft = 3,
	}
}
