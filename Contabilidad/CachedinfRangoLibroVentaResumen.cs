/*
 * Supplies infRangoLibroVentaResumen report instances to the Crystal Reports caching service
 * through ICachedReport: caching is always on, logon info is not shared, the timeout is the
 * library default, and every setter ignores the value it is given.
 */
namespace Contabilidad {
    #region Visual Studio Crystal Reports Report Class 
    using System;
    using System.ComponentModel;
    
        
    [System.Drawing.ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
    public class CachedinfRangoLibroVentaResumen : System.ComponentModel.Component, CrystalDecisions.ReportSource.ICachedReport {
        
        public CachedinfRangoLibroVentaResumen() {
        }
        
        /// <summary>
        /// The setter discards its value, so callers cannot turn caching off through this property.
        /// </summary>
        public virtual bool IsCacheable {
            get {
                return true;
            }
            set {
                // Do nothing
            }
        }
        
        public virtual bool ShareDBLogonInfo {
            get {
                return false;
            }
            set {
                // Do nothing
            }
        }
        
        public virtual TimeSpan CacheTimeOut {
            get {
                return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT;
            }
            set {
                // Do nothing
            }
        }
        
        /// <summary>
        /// Each call builds a new report and gives it this component's Site, so both share the same
        /// container site.
        /// </summary>
        public virtual CrystalDecisions.CrystalReports.Engine.ReportDocument CreateReport() {
            infRangoLibroVentaResumen rpt = new infRangoLibroVentaResumen();
            rpt.Site = this.Site;
            return rpt;
        }
        
        /// <summary>
        /// Returns null for every request, and the request argument is never read.
        /// </summary>
        public virtual string GetCustomizedCacheKey(CrystalDecisions.Shared.RequestContext request) {
            string key = null;
            return key;
        }
    }
    #endregion
}
