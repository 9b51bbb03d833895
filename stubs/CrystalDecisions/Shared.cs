// Stand-in for CrystalDecisions.Shared (Crystal Reports), written from Contabilidad's report
// classes: ExportOptions names the report icon (ToolboxBitmap) and RequestContext is what a cached
// report is asked for its cache key with. Nothing exports here.
namespace CrystalDecisions.Shared
{
    public class ExportOptions
    {
    }

    public class RequestContext
    {
    }
}
