namespace AutoCAD
{
    /// <summary>
    /// The colour scheme a point cloud uses for intensity.
    /// </summary>
    public enum AcPointCloudIntensityStyle
    {
    }
}
