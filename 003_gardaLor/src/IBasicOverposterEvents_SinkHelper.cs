namespace gardaLor
{
    /// <summary>
    /// The IBasicOverposterEvents_SinkHelper interface acts as a callback for the IBasicOverposterEvents event interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IBasicOverposterEvents_SinkHelper : global::ESRI.ArcGIS.Carto.IBasicOverposterEvents
    {
        // -------------------------------------------------------------------------------------------------
        // Public members
        // -------------------------------------------------------------------------------------------------

        public IBasicOverposterEvents_LabelEventHandler m_LabelDelegate;
        /// <summary>
        /// Cookie from Advise, used by the provider to unadvise this one sink.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal so only the event provider creates sinks; fields start empty until Advise and
        /// the add method fill them.
        /// </summary>
        internal IBasicOverposterEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_LabelDelegate = null;
        }

        // -------------------------------------------------------------------------------------------------
        // IBasicOverposterEvents interface methods
        // -------------------------------------------------------------------------------------------------

        #region IBasicOverposterEvents interface methods

        /// <summary>
        /// Fires when an IPlacedObject interface should be used to display its label.
        /// </summary>
        public void Label(global::ESRI.ArcGIS.Carto.IPlacedObject a, ref bool b)
        {
            // With no delegate, b keeps whatever value the caller passed in, since nothing assigns
            // it.
            if (m_LabelDelegate != null)
            {
                // The delegate takes b as out, so it must assign it and that value is what the
                // caller receives back through the ref parameter.
                m_LabelDelegate(a, out b);
                return;
            }
        }

        #endregion IBasicOverposterEvents interface methods
    }
}
