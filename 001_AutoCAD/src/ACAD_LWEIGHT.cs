namespace AutoCAD
{
    /// <summary>
    /// Line weights, the type of an entity's Lineweight property.
    /// </summary>
    public enum ACAD_LWEIGHT
    {
    }
}
