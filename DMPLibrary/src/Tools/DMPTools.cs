namespace DMPLibrary.Tools
{
    /// <summary>
    /// Helpers of the DMP layer that the program imports (Imports DMPLibrary.Tools.DMPTools).
    /// </summary>
    public static class DMPTools
    {
    }
}
