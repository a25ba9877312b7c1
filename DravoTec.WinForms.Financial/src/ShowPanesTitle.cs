namespace DravoTec.WinForms.Financial
{
    /// <summary>
    /// <para>Specifies the constants, which indicate the possible selection for Panes Title.</para>
    /// </summary>
    public enum ShowPanesTitle :
        int
    {
        /// <summary>
        /// <para>Never</para>
        /// </summary>
        Never = 0,
        /// <summary>
        /// <para>Mouse Click</para>
        /// </summary>
        OnClick = 1,
        /// <summary>
        /// <para>Mouse Over</para>
        /// </summary>
        OnMouseOver = 2,
    };
}
