/*
 * Receives globe display event calls through ESRI.ArcGIS.GlobeCore.IGlobeDisplayEvents and
 * forwards each one to its delegate field when that field is set, doing nothing otherwise.
 * IGlobeDisplayEvents_EventProvider makes one sink per added handler and sets exactly one of its
 * delegate fields. It then advises the sink and stores the returned cookie in m_dwCookie for the
 * later Unadvise.
 */
namespace gardaLor
{


/// <summary>
/// No class interface is generated, so COM sees only the event interface. FHidden hides the type in
/// type-library browsers.
/// </summary>
[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
public sealed class IGlobeDisplayEvents_SinkHelper : ESRI.ArcGIS.GlobeCore.IGlobeDisplayEvents
{

	public IGlobeDisplayEvents_ActiveViewerChangedEventHandler m_ActiveViewerChangedDelegate;

	public IGlobeDisplayEvents_ViewerAddedEventHandler m_ViewerAddedDelegate;

	public IGlobeDisplayEvents_ViewerRemovedEventHandler m_ViewerRemovedDelegate;

	public IGlobeDisplayEvents_InteractionStoppedEventHandler m_InteractionStoppedDelegate;

	public IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler m_BatchTileGenerationStartedDelegate;

	public IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler m_BatchTileGenerationStoppedDelegate;

	public IGlobeDisplayEvents_BeforeDrawEventHandler m_BeforeDrawDelegate;

	public IGlobeDisplayEvents_AfterDrawEventHandler m_AfterDrawDelegate;

	public IGlobeDisplayEvents_VectorOverflowEventHandler m_VectorOverflowDelegate;

	public IGlobeDisplayEvents_TileOverflowEventHandler m_TileOverflowDelegate;

	/// <summary>
	/// Written by the provider right after Advise and read by its remove_ methods to unadvise this
	/// sink; it is zero until then.
	/// </summary>
	public int m_dwCookie;

	public void ActiveViewerChanged(ESRI.ArcGIS.Analyst3D.ISceneViewer a)
	{
		if (m_ActiveViewerChangedDelegate != null)
		{
			this.m_ActiveViewerChangedDelegate( a);
		}
		return;
	}

	public void ViewerAdded(ESRI.ArcGIS.Analyst3D.ISceneViewer a)
	{
		if (m_ViewerAddedDelegate != null)
		{
			this.m_ViewerAddedDelegate( a);
		}
		return;
	}

	public void ViewerRemoved(ESRI.ArcGIS.Analyst3D.ISceneViewer a)
	{
		if (m_ViewerRemovedDelegate != null)
		{
			this.m_ViewerRemovedDelegate( a);
		}
		return;
	}

	public void InteractionStopped()
	{
		if (m_InteractionStoppedDelegate != null)
		{
			this.m_InteractionStoppedDelegate();
		}
		return;
	}

	public void BatchTileGenerationStarted(string a)
	{
		if (m_BatchTileGenerationStartedDelegate != null)
		{
			this.m_BatchTileGenerationStartedDelegate( a);
		}
		return;
	}

	public void BatchTileGenerationStopped()
	{
		if (m_BatchTileGenerationStoppedDelegate != null)
		{
			this.m_BatchTileGenerationStoppedDelegate();
		}
		return;
	}

	/// <summary>
	/// The only handler with a result. Its bool goes back to the caller of the event, and with no
	/// handler set the sink returns default(bool), which is false.
	/// </summary>
	public bool BeforeDraw(ESRI.ArcGIS.Analyst3D.ISceneViewer a)
	{
		return (m_BeforeDrawDelegate != null ? this.m_BeforeDrawDelegate( a) : default(bool));
	}

	public void AfterDraw(ESRI.ArcGIS.Analyst3D.ISceneViewer a)
	{
		if (m_AfterDrawDelegate != null)
		{
			this.m_AfterDrawDelegate( a);
		}
		return;
	}

	public void VectorOverflow(ESRI.ArcGIS.Carto.ILayer a)
	{
		if (m_VectorOverflowDelegate != null)
		{
			this.m_VectorOverflowDelegate( a);
		}
		return;
	}

	public void TileOverflow(ESRI.ArcGIS.Carto.ILayer a)
	{
		if (m_TileOverflowDelegate != null)
		{
			this.m_TileOverflowDelegate( a);
		}
		return;
	}




	/// <summary>
	/// Internal, so sinks are created within this assembly, as the provider does. Every field
	/// starts null or zero, so a new sink ignores all events until one field is set.
	/// </summary>
	internal IGlobeDisplayEvents_SinkHelper()
	{
		m_dwCookie = 0;
		m_ActiveViewerChangedDelegate = null;
		m_ViewerAddedDelegate = null;
		m_ViewerRemovedDelegate = null;
		m_InteractionStoppedDelegate = null;
		m_BatchTileGenerationStartedDelegate = null;
		m_BatchTileGenerationStoppedDelegate = null;
		m_BeforeDrawDelegate = null;
		m_AfterDrawDelegate = null;
		m_VectorOverflowDelegate = null;
		m_TileOverflowDelegate = null;
	}
}

}
