namespace AutoCAD
{
    /// <summary>
    /// The menu groups loaded in the application. Item takes a position or a group name.
    /// </summary>
    public interface IAcadMenuGroups : System.Collections.IEnumerable
    {
        AcadMenuGroup Item(object Index);
        AcadMenuGroup Load(string MenuFileName, object BaseMenu);
    }
}
