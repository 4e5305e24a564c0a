namespace AutoCAD
{
    /// <summary>
    /// One loaded menu group.
    /// </summary>
    public interface AcadMenuGroup
    {
    }
}
