namespace AutoCAD
{
    /// <summary>
    /// The menu groups collection that AcadMenuGroupsClass implements.
    /// </summary>
    public interface AcadMenuGroups : IAcadMenuGroups
    {
    }
}
