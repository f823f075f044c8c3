/*
 * Draws a one-pixel line in ForeColor through the middle of its bounds, horizontal or vertical by
 * SeparatorDirection, and cannot take focus.
 */
using System.Drawing;
using System.Windows.Forms;

namespace ModernControls
{
	public class Separator : Control
	{
		public enum Direction
		{
			Horizontal,
			Vertical
		}
		
		/// <summary>
		/// Defaults to Horizontal, the enum's zero value.
		/// </summary>
		public Direction SeparatorDirection { get; set; }
		
		public Separator()
		{
			this.DoubleBuffered = true;
			this.TabStop = false;
			this.SetStyle( ControlStyles.Selectable, false );
		}

		protected override void OnPaint( PaintEventArgs e )
		{
			if( this.SeparatorDirection == Direction.Horizontal )
			{
				// Integer halving: a height of 5 puts the line at y = 2.
				int middle = Height / 2;
				e.Graphics.DrawLine( new Pen( this.ForeColor, 1f ), 0, middle, Width, middle );
			}
			else
			{
				int middle = Width / 2;
				e.Graphics.DrawLine( new Pen( this.ForeColor, 1f ), middle, 0, middle, Height );
			}

			base.OnPaint(e);
		}
	}
}
