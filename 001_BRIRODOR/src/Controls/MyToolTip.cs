using System.Windows.Forms;

namespace BRIRODOR.Controls
{
	/// <summary>
	/// Tooltip for one fixed control that wraps long text into lines.
	/// </summary>
	public class MyToolTip : ToolTip
	{
		protected int LengthWrap { get; private set; }
		protected Control Parent { get; private set; }

		/// <summary>
		/// Holds the text from the latest Wrap call.
		/// </summary>
		public string finalText = ""; // Accessible from outside of the class

		public MyToolTip( Control parent, int length )
		{
			Parent = parent;
			LengthWrap = length;
		}

		new public void SetToolTip( string text )
		{
			Wrap( text );
			base.SetToolTip( Parent, finalText );
		}

		/// <summary>
		/// Problem with moving "root" toolTip automatically. Only toolTip that is located out of the root. This is workaround. 
		/// </summary>
		/// <param name="text">Text that should be shown.</param>
		/// <param name="x"> Virtual!!! control x-position</param>
		/// <param name="y"> Virtual!!! control y-position</param>
		public void Show( string text, int x, int y )
		{
			Wrap( text );
			base.Show( finalText, Parent, x, y );
		}

		private void Wrap( string text )
		{
			// Words are appended until the line reaches LengthWrap, so a line may run past the
			// limit by one word.
			string[] words = text.Split( new[] { ' ' } );

			string newString = "";
			finalText = "";

			for ( int i = 0; i < words.Length; ++i )
			{
				if ( newString.Length < LengthWrap )
					newString += words[i] + " ";
				else
				{
					finalText += newString + "\n";
					newString = words[i] + " ";
				}

				// Appends the last line, which has no trailing newline.
				if ( words.Length == ( i + 1 ) )
					finalText += newString;
			}
		}
	}
}
