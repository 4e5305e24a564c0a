namespace AutoCAD
{
    /// <summary>
    /// What a point cloud takes its colours from.
    /// </summary>
    public enum AcPointCloudColorType
    {
    }
}
