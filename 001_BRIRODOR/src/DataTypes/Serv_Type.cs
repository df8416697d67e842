namespace BRIRODOR.DataTypes
{
	/// <summary>
	/// Field version of the service type that also holds the SID, which ServType lacks.
	/// </summary>
	public struct Serv_Type
	{
		/// <summary>
		/// Id of Service
		/// </summary>
		public int SID;

		/// <summary>
		/// Visible on main shape control
		/// </summary>
		public bool Show;

        /// <summary>
        /// Visible to user
        /// </summary>
        public bool Visible;

		public bool Enabled;

		public bool Checked;

		/// <summary>
		/// Popup Text
		/// </summary>
		public string MyText;

		public string Info;

        /// <summary>
        /// Defines zones of service.
        /// </summary>
        public ZoneType Zone;

		public bool OnlyFirst;

		public string GLOID;

		public bool ShowLabel;

		public bool CanEdit;

		public string PickupCtrs;

		public string ToolTipText;
	}
}
