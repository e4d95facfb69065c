using System.Diagnostics;

namespace DMPLibrary
{
    /// <summary>
    /// Library-wide trace source that the services write their steps and errors to
    /// (Program.ts.TraceEvent). Listeners come from the application's configuration file
    /// (source name "DMPLibrary"); with none configured the default listener is used.
    /// </summary>
    public static class Program
    {
        public static TraceSource ts = new TraceSource("DMPLibrary", SourceLevels.Information);
    }
}
