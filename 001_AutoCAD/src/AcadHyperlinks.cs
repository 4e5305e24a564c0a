namespace AutoCAD
{
    /// <summary>
    /// The hyperlinks attached to an object.
    /// </summary>
    public interface AcadHyperlinks
    {
    }
}
