/*
 * Describes one service option for display: its visibility and check state, texts, zone, GLOID and
 * on-screen position. Clone builds a copy from these values, and CloneCollection applies it to
 * every entry of a keyed dictionary so the copies can be edited apart from the source.
 */
using System.Linq;
using System.Collections.Generic;
using System.Drawing;

namespace BRIRODOR.DataTypes
{
	public class ServType
	{
		public bool Show        { get; set; }
		public bool Visible     { get; set; }
		public bool Enabled     { get; set; }
		public bool Checked     { get; set; }
		public string MyText    { get; set; }
		public string Info      { get; set; }
		public ZoneType Zone    { get; set; }
		public bool OnlyFirst   { get; set; }
		public string GLOID     { get; set; }
		public bool ShowLabel   { get; set; }
		public bool CanEdit     { get; set; } 
		public string PickupCtrs { get; set; }
		public Rectangle Position { get; set; }
		public string ToolTipText { get; set; }

		public ServType Clone()
		{
			// Position is rebuilt from its four coordinates, giving a rectangle equal to the
			// original.
			ServType sType = new ServType()
			{
				Visible = Visible,
				Enabled = Enabled,
				Checked = Checked,
				MyText = MyText,
				Info = Info,
				Zone = Zone,
				OnlyFirst = OnlyFirst,
				GLOID = GLOID,
				ShowLabel = ShowLabel,
				CanEdit = CanEdit,
				PickupCtrs = PickupCtrs,
				Position = new Rectangle( Position.X, Position.Y, Position.Width, Position.Height ),
				ToolTipText = ToolTipText
			};
			return sType;
		}

        public static Dictionary<int, ServType> CloneCollection( Dictionary<int, ServType> source )
        {
            if ( source == null )
                return null;

            // A null source gives null; otherwise keys stay and each value becomes its Clone, so
            // {1: a, 4: b} turns into {1: copy of a, 4: copy of b}.
            return source.Select( item => new KeyValuePair<int, ServType>( item.Key, item.Value.Clone() ) )
                .ToDictionary( k => k.Key, v => v.Value );
        }
    }
}
