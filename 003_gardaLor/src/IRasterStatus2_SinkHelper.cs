/*
 * Sink object for the three callbacks of ESRI.ArcGIS.DataSourcesRaster.IRasterStatus2. Each
 * callback forwards to its delegate field only when that field is set, and m_dwCookie holds the
 * Advise cookie.
 */
namespace gardaLor
{
	using System.Runtime.InteropServices;

	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType (TypeLibTypeFlags.FHidden)]
	public sealed class IRasterStatus2_SinkHelper : ESRI.ArcGIS.DataSourcesRaster.IRasterStatus2
	{
		public IRasterStatus2_FireTitleEventHandler  m_FireTitleDelegate;
		public IRasterStatus2_FireMessageEventHandler  m_FireMessageDelegate;
		public IRasterStatus2_FireContinueEventHandler  m_FireContinueDelegate;

		public int m_dwCookie;

		public void FireTitle(string Title)
		{
			if (m_FireTitleDelegate != null)
				m_FireTitleDelegate(Title);
		}

		public void FireMessage(string Message)
		{
			if (m_FireMessageDelegate != null)
				m_FireMessageDelegate(Message);
		}

		/// <summary>
		/// The ref argument goes to the delegate as out, so the handler must assign Continue. If no
		/// delegate is set, Continue keeps the value the caller passed in.
		/// </summary>
		public void FireContinue(ref bool Continue)
		{
			if (m_FireContinueDelegate != null)
				m_FireContinueDelegate(out Continue);
		}

		internal IRasterStatus2_SinkHelper()
		{
			m_dwCookie = 0;
			m_FireTitleDelegate = null;
			m_FireMessageDelegate = null;
			m_FireContinueDelegate = null;
		}
	}
}
