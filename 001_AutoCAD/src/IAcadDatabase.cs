namespace AutoCAD
{
    /// <summary>
    /// The drawing database; a document extends it.
    /// </summary>
    public interface IAcadDatabase
    {
    }
}
