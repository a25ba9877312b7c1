namespace DravoTec.WinForms.Financial.Internal
{
    /// <summary>
    ///	<para>Defines a method which provides instances of standard Windows Forms resources, such as Bitmap images and Cursors.</para>
    /// </summary>
    public interface IResourceProvider
    {
        /// <summary>  
        /// <para>Gets the string resource.</para>
        /// </summary>
        string GetString( string key );
        /// <summary>  
        /// <para>Gets the bitmap resource.</para>
        /// </summary>
        System.Drawing.Bitmap GetBitmap( string key );
        /// <summary>  
        /// <para>Gets the cursor resource.</para>
        /// </summary>
        System.Windows.Forms.Cursor GetCursor( string key );
    }
}
