namespace AutoCAD
{
    /// <summary>
    /// An object's extension dictionary.
    /// </summary>
    public interface AcadDictionary
    {
    }
}
