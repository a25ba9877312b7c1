namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// The annotation toolbar's commands (ids 0x6500 to 0x6520, registered by AnnotationToolbar).
	/// FirstCommand holds the drawing tools as sub-commands (index into the toolbar's object types);
	/// Detach holds the attach modes (0x6517 + AttachMode).
	/// </summary>
	public enum AnnCommandID
	{
		FirstCommand = 0x6500,
		FillColor = 0x6509,
		BorderColor = 0x650a,
		Cut = 0x650b,
		Copy = 0x650c,
		Paste = 0x650d,
		BringToFront = 0x650e,
		SendToBack = 0x650f,
		Group = 0x6510,
		Ungroup = 0x6511,
		FlipVertical = 0x6512,
		FlipHorizontal = 0x6513,
		RotateRight = 0x6514,
		RotateLeft = 0x6515,
		Detach = 0x6516,
		Lock = 0x651a,
		Delete = 0x651b,
		BorderWidth = 0x651d,
		BorderStyle = 0x651e,
		ChangeFont = 0x651f,
		LoadPicture = 0x6520,
	}
}
