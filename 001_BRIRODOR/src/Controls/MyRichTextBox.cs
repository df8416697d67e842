/*
 * Highlights every match of a user-set regular expression in a RichTextBox by recoloring
 * selections, and counts the matches. Any change to the pattern, either highlight color or the
 * text reruns one pass: save the selection, paint all text in the control colors, recolor each
 * match, then restore the selection. During that pass the canPaint flag makes WndProc drop paint
 * messages, so the selection jumps are not drawn.
 */
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Linq;
using System;

namespace BRIRODOR.Controls
{
	/*  
	 * Rich TextBox with option to highlight some words using regex.
	 */
	public class MyRichTextBox : RichTextBox
	{
		private Regex highlightRegex;
		private Color highlightForeColor;
		private Color highlightBackColor;

		/// <summary>
		/// Selection start and length saved by savePosition and put back by retrievePosition,
		/// because recoloring moves the selection.
		/// </summary>
		private int ss;
		private int sl;

		private bool canPaint = true; // Used for stopping of refreshing control

		public MyRichTextBox()
		{
			// The highlight colors start equal to the control colors, so matches look unchanged
			// until a highlight color is set.
			highlightForeColor = ForeColor;
			highlightBackColor = BackColor;
		}

		[Category( "Highlight" )]
		public string HighlightRegex
		{
			get
			{
				if ( highlightRegex == null )
					return null;
				else
					return highlightRegex.ToString();
			}
			set
			{
				if ( string.IsNullOrEmpty( value ) )
					highlightRegex = null;
				else
				{
					// An invalid pattern shows the parser's message and returns, which keeps the
					// previous regex and skips the reformat; a null or empty value clears
					// highlighting instead.
					try
					{
						highlightRegex = new Regex( value );
					}
					catch ( Exception ex )
					{
						MessageBox.Show( ex.Message );
						return;
					}
				}
				performFormatting();
			}
		}

		[Category( "Highlight" )]
		public Color HighlightForeColor
		{
			get
			{
				return highlightForeColor;
			}
			set
			{
				highlightForeColor = value;
				performFormatting();
			}
		}

		[Category( "Highlight" )]
		public Color HighlightBackColor
		{
			get
			{
				return highlightBackColor;
			}
			set
			{
				highlightBackColor = value;
				performFormatting();
			}
		}

		/// <summary>
		/// Updated only when a regex is set; with none, highlight returns early and the previous
		/// count stays.
		/// </summary>
		public int MatchesCount { get; private set; }

		protected override void OnTextChanged( EventArgs e )
		{
			performFormatting();
			base.OnTextChanged( e );
		}

		private void performFormatting()
		{
			canPaint = false;
			savePosition();
			// Resetting first clears colors left by earlier text or an earlier pattern whose
			// matches are gone.
			resetColors();
			highlight();
			retrievePosition();
			canPaint = true;
		}

		private void highlight()
		{
			if ( highlightRegex == null )
				return;

			var matches =
				(from Match m in highlightRegex.Matches( Text )
				where m.Success
				select m).ToList();

			// For each succecssful match 
			matches.ForEach( i =>
			{
				SelectionStart = i.Index;
				SelectionLength = i.Length;
				SelectionColor = HighlightForeColor;
				SelectionBackColor = HighlightBackColor;
			} );

			MatchesCount = matches.Count;
		}

		private void resetColors()
		{
			SelectionStart = 0;
			SelectionLength = Text.Length;
			SelectionColor = ForeColor;
			SelectionBackColor = BackColor;
		}

		private void savePosition()
		{
			ss = SelectionStart;
			sl = SelectionLength;
		}

		private void retrievePosition()
		{
			SelectionStart = ss;
			SelectionLength = sl;
		}

		protected override void WndProc( ref Message m )
		{
			if ( m.Msg == 0xf )
			{ // WM_PAINT
				if ( canPaint )
				{
					base.WndProc( ref m );
				}
				else
				{
					m.Result = IntPtr.Zero;
				}
			}
			else
			{
				base.WndProc( ref m );
			}
		}
	}
}
