namespace AutoCAD
{
    /// <summary>
    /// The drawing database an object belongs to.
    /// </summary>
    public interface AcadDatabase : IAcadDatabase
    {
    }
}
