namespace gardaLor
{
    /// <summary>
    /// The IAnnotationErrorEvents_SinkHelper interface acts as a callback for the IAnnotationErrorEvents event interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IAnnotationErrorEvents_SinkHelper : global::ESRI.ArcGIS.Carto.IAnnotationErrorEvents
    {
        // -------------------------------------------------------------------------------------------------
        // Public members
        // -------------------------------------------------------------------------------------------------

        public IAnnotationErrorEvents_ErrorAddingElementsEventHandler m_ErrorAddingElementsDelegate;
        /// <summary>
        /// Only the delegate for the event this sink was created for is set.
        /// </summary>
        public IAnnotationErrorEvents_TooManyOverflowEventHandler m_TooManyOverflowDelegate;
        /// <summary>
        /// Cookie from Advise, used to detach this sink alone.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal so only the event provider creates sinks; both delegates start null and at most
        /// one is set later.
        /// </summary>
        internal IAnnotationErrorEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ErrorAddingElementsDelegate = null;
            m_TooManyOverflowDelegate = null;
        }

        // -------------------------------------------------------------------------------------------------
        // IAnnotationErrorEvents interface methods
        // -------------------------------------------------------------------------------------------------

        #region IAnnotationErrorEvents interface methods

        /// <summary>
        /// Fires when something went wrong during the adding of elements.
        /// </summary>
        public void ErrorAddingElements()
        {
            // Sinks created for TooManyOverflow ignore this event.
            if (m_ErrorAddingElementsDelegate != null)
            {
                m_ErrorAddingElementsDelegate();
                return;
            }
        }

        /// <summary>
        /// Fires when too many overflow elements are found.
        /// </summary>
        public bool TooManyOverflow(int a)
        {
            // With several TooManyOverflow subscribers each sink answers separately; this method
            // returns only its own delegate's result.
            if (m_TooManyOverflowDelegate != null)
                return m_TooManyOverflowDelegate(a);
            // A sink with no TooManyOverflow delegate always answers false.
            return false;
        }

        #endregion IAnnotationErrorEvents interface methods
    }
}
