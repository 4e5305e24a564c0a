namespace AutoCAD
{
    /// <summary>
    /// AutoCAD Color Index numbers; the entity's color property takes these.
    /// </summary>
    public enum ACAD_COLOR
    {
        acByBlock = 0,
        acRed = 1,
        acYellow = 2,
        acGreen = 3,
        acCyan = 4,
        acBlue = 5,
        acMagenta = 6,
        acWhite = 7,
        acByLayer = 256
    }
}
