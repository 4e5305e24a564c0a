namespace AutoCAD
{
    /// <summary>
    /// A point-cloud entity; IAcadPointCloud2 extends it.
    /// </summary>
    public interface IAcadPointCloud
    {
    }
}
