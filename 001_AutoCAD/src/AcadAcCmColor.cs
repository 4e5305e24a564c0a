namespace AutoCAD
{
    /// <summary>
    /// A true colour, the type of an entity's TrueColor property.
    /// </summary>
    public interface AcadAcCmColor
    {
    }
}
