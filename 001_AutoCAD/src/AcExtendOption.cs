namespace AutoCAD
{
    /// <summary>
    /// How IntersectWith extends the two entities.
    /// </summary>
    public enum AcExtendOption
    {
    }
}
