namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// How an AnnotationPicture draws its image: at its own size, stretched over the bounds, or tiled.
	/// </summary>
	public enum AnnImageMode
	{
		Original,
		Stretch,
		Tile,
	}
}
