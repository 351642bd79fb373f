/*
 * Gives the COM real-time feed manager a sink object whose callbacks forward to .NET delegates. It
 * covers the feed change itself and the GPS updates for position, magnetic variance, ground
 * course, DOP, satellite count, date and time, DGPS and connection status. Each callback invokes
 * its delegate only when that field is set, and the cookie field records the sink's advisory.
 */
using System.Runtime.InteropServices.ComTypes;

namespace gardaLor
{
    /// <summary>
    /// No class interface is generated, so COM sees only IRealTimeFeedManagerEvents, and FHidden
    /// hides the type in type libraries.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IRealTimeFeedManagerEvents_SinkHelper : ESRI.ArcGIS.Carto.IRealTimeFeedManagerEvents
    {
        public void RealTimeFeedChanged()
        {
            if (m_RealTimeFeedChangedDelegate != null)
                m_RealTimeFeedChangedDelegate();
        }

        /// <summary>
        /// The structure is passed to the handler by reference, so a handler that modifies
        /// positionInfo changes the caller's copy. validFix is passed by value.
        /// </summary>
        public void PositionUpdated(ref ESRI.ArcGIS.Carto.esriGpsPositionInfo positionInfo, bool validFix)
        {
            if (m_PositionUpdatedDelegate != null)
                m_PositionUpdatedDelegate(ref positionInfo, validFix);
        }

        public void MagneticVarianceUpdated(ref ESRI.ArcGIS.Carto.esriGpsMagneticVariance magneticVariance)
        {
            if (m_MagneticVarianceUpdatedDelegate != null)
                m_MagneticVarianceUpdatedDelegate(ref magneticVariance);
        }

        public void GroundCourseUpdated(ref ESRI.ArcGIS.Carto.esriGpsGroundCourse groundCourse)
        {
            if (m_GroundCourseUpdatedDelegate != null)
                m_GroundCourseUpdatedDelegate(ref groundCourse);
        }

        public void DopInfoUpdated(ref ESRI.ArcGIS.Carto.esriGpsDOPInfo dopInfo)
        {
            if (m_DopInfoUpdatedDelegate != null)
                m_DopInfoUpdatedDelegate(ref dopInfo);
        }

        /// <summary>
        /// The count is passed by value, unlike the structure-based updates.
        /// </summary>
        public void SatelliteInfoUpdated(int satelliteCount)
        {
            if (m_SatelliteInfoUpdatedDelegate != null)
                m_SatelliteInfoUpdatedDelegate(satelliteCount);
        }

        public void DateTimeUpdated(ref ESRI.ArcGIS.Carto.esriGpsDateTime dateTime)
        {
            if (m_DateTimeUpdatedDelegate != null)
                m_DateTimeUpdatedDelegate(ref dateTime);
        }

        public void DgpsInfoUpdated(ref ESRI.ArcGIS.Carto.esriGpsDgpsInfo dgpsInfo)
        {
            if (m_DgpsInfoUpdatedDelegate != null)
                m_DgpsInfoUpdatedDelegate(ref dgpsInfo);
        }

        public void ConnectionStatusUpdated(ref ESRI.ArcGIS.Carto.esriGpsConnectionStatus status)
        {
            if (m_ConnectionStatusUpdatedDelegate != null)
                m_ConnectionStatusUpdatedDelegate(ref status);
        }

        /// <summary>
        /// Every field starts null, and each callback checks its own field, so any unset handler
        /// makes its callback a no-op.
        /// </summary>
        public IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler
            m_RealTimeFeedChangedDelegate;
        public IRealTimeFeedManagerEvents_PositionUpdatedEventHandler m_PositionUpdatedDelegate;
        public IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler
            m_MagneticVarianceUpdatedDelegate;
        public IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler
            m_GroundCourseUpdatedDelegate;
        public IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler m_DopInfoUpdatedDelegate;
        public IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler
            m_SatelliteInfoUpdatedDelegate;
        public IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler m_DateTimeUpdatedDelegate;
        public IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler m_DgpsInfoUpdatedDelegate;
        public IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler
            m_ConnectionStatusUpdatedDelegate;
        /// <summary>
        /// Stays 0 until an Advise call returns a cookie for this sink.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// gardaLor.IRealTimeFeedManagerEvents_SinkHelper.
        /// constructor/destructor
        /// </summary>
        internal IRealTimeFeedManagerEvents_SinkHelper()
        {
            // Clears the cookie and all nine delegates explicitly, so a new sink forwards nothing
            // until its fields are assigned.
            m_dwCookie = 0;
            m_RealTimeFeedChangedDelegate = null;
            m_PositionUpdatedDelegate = null;
            m_MagneticVarianceUpdatedDelegate = null;
            m_GroundCourseUpdatedDelegate = null;
            m_DopInfoUpdatedDelegate = null;
            m_SatelliteInfoUpdatedDelegate = null;
            m_DateTimeUpdatedDelegate = null;
            m_DgpsInfoUpdatedDelegate = null;
            m_ConnectionStatusUpdatedDelegate = null;
        }
    }
}
