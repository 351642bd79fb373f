/*
 * Receives active-view event calls through the ESRI.ArcGIS.Carto.IActiveViewEvents interface and
 * forwards each one, with its arguments unchanged, to the matching delegate field. A field left
 * null makes its event a no-op, so one object can carry a single handler while every other event
 * is ignored. The m_dwCookie field holds the integer that identifies this object's connection,
 * kept beside the delegates so whoever registered the object can later find and disconnect it.
 */
namespace gardaLor
{


/// <summary>
/// ClassInterfaceType.None stops a class interface from being generated, so COM callers reach this
/// object only through the event interface it implements. FHidden keeps the type out of
/// type-library browsers.
/// </summary>
[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
public sealed class IActiveViewEvents_SinkHelper : ESRI.ArcGIS.Carto.IActiveViewEvents
{

	public IActiveViewEvents_ContentsChangedEventHandler m_ContentsChangedDelegate;

	public IActiveViewEvents_ContentsClearedEventHandler m_ContentsClearedDelegate;

	public IActiveViewEvents_ItemAddedEventHandler m_ItemAddedDelegate;

	public IActiveViewEvents_ItemDeletedEventHandler m_ItemDeletedDelegate;

	public IActiveViewEvents_ItemReorderedEventHandler m_ItemReorderedDelegate;

	public IActiveViewEvents_SelectionChangedEventHandler m_SelectionChangedDelegate;

	public IActiveViewEvents_ViewRefreshedEventHandler m_ViewRefreshedDelegate;

	public IActiveViewEvents_AfterDrawEventHandler m_AfterDrawDelegate;

	public IActiveViewEvents_AfterItemDrawEventHandler m_AfterItemDrawDelegate;

	public IActiveViewEvents_FocusMapChangedEventHandler m_FocusMapChangedDelegate;

	public IActiveViewEvents_SpatialReferenceChangedEventHandler m_SpatialReferenceChangedDelegate;

	/// <summary>
	/// Starts at zero. The object never reads it; it only holds the value for the code that
	/// registers and unregisters this sink.
	/// </summary>
	public int m_dwCookie;

	public void ContentsChanged()
	{
		if (m_ContentsChangedDelegate != null)
		{
			this.m_ContentsChangedDelegate();
		}
		return;
	}

	public void ContentsCleared()
	{
		if (m_ContentsClearedDelegate != null)
		{
			this.m_ContentsClearedDelegate();
		}
		return;
	}

	public void ItemAdded(object a)
	{
		if (m_ItemAddedDelegate != null)
		{
			this.m_ItemAddedDelegate( a);
		}
		return;
	}

	public void ItemDeleted(object a)
	{
		if (m_ItemDeletedDelegate != null)
		{
			this.m_ItemDeletedDelegate( a);
		}
		return;
	}

	public void ItemReordered(object a, int b)
	{
		if (m_ItemReorderedDelegate != null)
		{
			this.m_ItemReorderedDelegate( a,  b);
		}
		return;
	}

	public void SelectionChanged()
	{
		if (m_SelectionChangedDelegate != null)
		{
			this.m_SelectionChangedDelegate();
		}
		return;
	}

	public void ViewRefreshed(ESRI.ArcGIS.Carto.IActiveView a, ESRI.ArcGIS.Carto.esriViewDrawPhase b, object c, ESRI.ArcGIS.Geometry.IEnvelope d)
	{
		if (m_ViewRefreshedDelegate != null)
		{
			this.m_ViewRefreshedDelegate( a,  b,  c,  d);
		}
		return;
	}

	public void AfterDraw(ESRI.ArcGIS.Display.IDisplay a, ESRI.ArcGIS.Carto.esriViewDrawPhase b)
	{
		if (m_AfterDrawDelegate != null)
		{
			this.m_AfterDrawDelegate( a,  b);
		}
		return;
	}

	public void AfterItemDraw(short a, ESRI.ArcGIS.Display.IDisplay b, ESRI.ArcGIS.esriSystem.esriDrawPhase c)
	{
		if (m_AfterItemDrawDelegate != null)
		{
			this.m_AfterItemDrawDelegate( a,  b,  c);
		}
		return;
	}

	public void FocusMapChanged()
	{
		if (m_FocusMapChangedDelegate != null)
		{
			this.m_FocusMapChangedDelegate();
		}
		return;
	}

	public void SpatialReferenceChanged()
	{
		if (m_SpatialReferenceChangedDelegate != null)
		{
			this.m_SpatialReferenceChangedDelegate();
		}
		return;
	}




	/// <summary>
	/// Internal, so only code in this assembly can create sinks. Every delegate starts null and the
	/// cookie starts at zero, the same values the language would give, so a new sink ignores all
	/// events until a field is set.
	/// </summary>
	internal IActiveViewEvents_SinkHelper()
	{
		m_dwCookie = 0;
		m_ContentsChangedDelegate = null;
		m_ContentsClearedDelegate = null;
		m_ItemAddedDelegate = null;
		m_ItemDeletedDelegate = null;
		m_ItemReorderedDelegate = null;
		m_SelectionChangedDelegate = null;
		m_ViewRefreshedDelegate = null;
		m_AfterDrawDelegate = null;
		m_AfterItemDrawDelegate = null;
		m_FocusMapChangedDelegate = null;
		m_SpatialReferenceChangedDelegate = null;
	}
}

}
