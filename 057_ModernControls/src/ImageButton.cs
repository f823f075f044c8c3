/*
 * A focusable button drawn entirely from images, chosen by its state: hover, left mouse or Space
 * held, checked, disabled or focused. Mouse, key and focus handlers update IsHovered, IsMouseDown
 * and IsSpaceDown and invalidate. OnPaint then draws Image if set, otherwise the image
 * GetImageToDraw picks, plus FocusOverlay when focused. Standard click handling is switched off,
 * so clicks come from a left release inside the bounds, Enter, a Space release or PerformClick,
 * and all go through OnClick.
 */
using System.Drawing;
using System.Windows.Forms;
using EventArgs = System.EventArgs;

namespace ModernControls
{
	public class ImageButton : Control, IButtonControl
	{
		public bool IsHovered { get; private set; }
		public bool IsMouseDown { get; private set; }
		public bool IsSpaceDown { get; private set; }
		public bool CheckOnClick { get; set; }
		public bool DisableVisualEffects { get; set; }

		private bool _enableClick;
		/// <summary>
		/// Also sets TabStop, so a button that cannot click is skipped by Tab, and redraws because
		/// GetImageToDraw treats false like disabled.
		/// </summary>
		public bool EnableClick
		{
			get
			{
				return _enableClick;
			}
			set
			{
				if( _enableClick != value )
				{
					_enableClick = value;
					this.TabStop = value;

					Invalidate();
				}
			}
		}

		private Image image;
		/// <summary>
		/// When not null, this overrides every state image in OnPaint, including the disabled and
		/// checked ones.
		/// </summary>
		public Image Image
		{
			get
			{
				return this.image;
			}

			set
			{
				this.image = value;
				this.Invalidate();
			}
		}

		private Image baseImage;
		/// <summary>
		/// Fallback when no state image applies, and the size GetPreferredSize reports.
		/// </summary>
		public Image BaseImage
		{
			get
			{
				return this.baseImage;
			}
			
			set
			{
				this.baseImage = value;
				this.Invalidate();
			}
		}
		
		private Image hoverImage;
		public Image HoverImage
		{
			get
			{
				return this.hoverImage;
			}
			set
			{
				this.hoverImage = value;
				this.Invalidate();
			}
		}
		
		private Image mouseDownImage;
		public Image MouseDownImage
		{
			get
			{
				return this.mouseDownImage;
			}
			
			set
			{
				this.mouseDownImage = value;
				this.Invalidate();
			}
		}
		
		private Image disabledImage;
		public Image DisabledImage
		{
			get
			{
				return this.disabledImage;
			}
			
			set
			{
				this.disabledImage = value;
				this.Invalidate();
			}
		}
		
		private bool isChecked = false;
		public bool Checked
		{
			get
			{
				return this.isChecked;
			}
			
			set
			{
				// Redraws only on a real change; assigning the current value does nothing.
				if( value != this.isChecked )
				{
					this.isChecked = value;
					this.Invalidate();
				}
			}
		}
		
		private Image checkedImage;
		public Image CheckedImage
		{
			get
			{
				return this.checkedImage;
			}
			
			set
			{
				this.checkedImage = value;
				this.Invalidate();
			}
		}
		
		private Image disabledCheckedImage;
		public Image DisabledCheckedImage
		{
			get
			{
				return this.disabledCheckedImage;
			}
			
			set
			{
				this.disabledCheckedImage = value;
				this.Invalidate();
			}
		}
		
		private Image focusOverlay;
		public Image FocusOverlay
		{
			get
			{
				return this.focusOverlay;
			}
			
			set
			{
				this.focusOverlay = value;
				this.Invalidate();
			}
		}
		
		public ImageButton()
		{
			this.DoubleBuffered = true;
			// The backing field starts false, so this assignment passes the change check and also
			// sets TabStop to true.
			this.EnableClick = true;
			// Lets BackColor be transparent; OnPaintBackground fills with it before the image is
			// drawn.
			this.SetStyle( ControlStyles.SupportsTransparentBackColor, true );
			
			// The control will raise the Click event through another means
			this.SetStyle( ControlStyles.StandardClick, false );
			this.SetStyle( ControlStyles.StandardDoubleClick, false );
		}
		
		public DialogResult DialogResult { get; set; }

		/// <summary>
		/// Part of IButtonControl; default-button state is ignored and nothing is drawn for it.
		/// </summary>
		public void NotifyDefault( bool value )
		{
		}

		/// <summary>
		/// Goes through OnClick, so EnableClick and CheckOnClick apply as for a mouse click.
		/// </summary>
		public void PerformClick()
		{
			OnClick( new EventArgs() );
		}

		/// <summary>
		/// proposedSize is ignored; with no BaseImage the result is Size.Empty.
		/// </summary>
		public override Size GetPreferredSize( Size proposedSize )
		{
			if( this.BaseImage != null )
				return this.BaseImage.Size;

			return Size.Empty;
		}

		protected override void OnMouseMove( MouseEventArgs e )
		{
			base.OnMouseMove( e );

			// While a press holds the mouse capture, hover is tracked here from the pointer
			// position, redrawing only when it flips.
			if( Capture )
			{
				bool wasHovered = this.IsHovered;

				if( ClientRectangle.Contains( e.Location ) )
					this.IsHovered = true;
				else
					this.IsHovered = false;

				if( this.IsHovered != wasHovered )
					Invalidate();
			}
		}
		
		protected override void OnMouseEnter( EventArgs e )
		{
			this.IsHovered = true;
			this.Invalidate();

			base.OnMouseEnter( e );
		}
		
		protected override void OnMouseLeave( EventArgs e )
		{
			this.IsHovered = false;
			this.Invalidate();

			base.OnMouseLeave( e );
		}
		
		protected override void OnMouseDown( MouseEventArgs e )
		{
			// Only the left button shows the pressed image; other buttons go straight to the base
			// handler.
			if( e.Button == MouseButtons.Left )
			{
				this.IsMouseDown = true;
				this.Invalidate();
			}

			base.OnMouseDown( e );
		}
		
		protected override void OnMouseUp( MouseEventArgs e )
		{
			if( e.Button == MouseButtons.Left )
			{
				// Final check for hover
				if( new Rectangle( 0, 0, Width, Height ).Contains( e.Location ) )
				{
					// Raise click:
					OnClick( e );
					OnMouseClick( e );
				}
				
				this.IsMouseDown = false;
				this.Invalidate();
			}
			
			base.OnMouseUp( e );
		}

		protected override void OnMouseCaptureChanged( EventArgs e )
		{
			// Losing capture, for example to another window, clears the pressed state so a later
			// repaint does not show the button held down.
			if( !Capture )
				this.IsMouseDown = false;

			base.OnMouseCaptureChanged( e );
		}

		protected override void OnClick( EventArgs e )
		{
			// While EnableClick is false, every click source is dropped: no toggle and no Click
			// event.
			if( EnableClick )
			{
				if( CheckOnClick )
					Checked = !Checked;

				base.OnClick( e );
			}
		}

		/// <summary>
		/// Checked: DisabledCheckedImage when disabled or EnableClick is false, then CheckedImage,
		/// then MouseDownImage, then BaseImage; hover and press are ignored. Unchecked:
		/// DisabledImage, then MouseDownImage while mouse or Space is held, then HoverImage, else
		/// BaseImage. DisableVisualEffects skips only the press and hover steps. Example:
		/// unchecked, hovered and mouse down with no MouseDownImage gives HoverImage.
		/// </summary>
		private Image GetImageToDraw()
		{
			Image imageToDraw = BaseImage;

			if( Checked )
			{
				if( ( !Enabled || !EnableClick ) && DisabledCheckedImage != null )
					imageToDraw = DisabledCheckedImage;
				else if( CheckedImage != null )
					imageToDraw = CheckedImage;
				else
					imageToDraw = MouseDownImage ?? imageToDraw;
			}
			else
			{
				if( ( !Enabled || !EnableClick ) && DisabledImage != null )
					imageToDraw = DisabledImage;
				else if( !DisableVisualEffects && ( IsMouseDown || IsSpaceDown ) && MouseDownImage != null )
					imageToDraw = MouseDownImage;
				else if( !DisableVisualEffects && IsHovered && HoverImage != null )
					imageToDraw = HoverImage;
			}

			return imageToDraw;
		}

		protected override void OnGotFocus( EventArgs e )
		{
			Invalidate();
			base.OnGotFocus( e );
		}

		protected override void OnLostFocus( EventArgs e )
		{
			// A Space release while unfocused never reaches OnKeyUp, so the held state is dropped
			// here to avoid a stuck pressed image.
			this.IsSpaceDown = false;
			Invalidate();
			base.OnLostFocus( e );
		}

		protected override void OnPaint( PaintEventArgs e )
		{
			// Receive an image directly
			Image imageToDraw;

			if( Image != null )
				imageToDraw = Image;
			else
				imageToDraw = GetImageToDraw();

			// With nothing to draw, only the background shows; the focus overlay is drawn only
			// over an image.
			if( imageToDraw != null )
			{
				// Stretched to fill the client area whatever the image's own size.
				e.Graphics.DrawImage( imageToDraw, ClientRectangle );

				if( Focused && FocusOverlay != null )
					e.Graphics.DrawImage( FocusOverlay, ClientRectangle );
			}
			
			base.OnPaint( e );
		}

		protected override void OnKeyDown( KeyEventArgs e )
		{
			// Space only shows the press, and the click comes on release; Enter clicks at once.
			if( e.KeyCode == Keys.Space )
			{
				this.IsSpaceDown = true;
				Invalidate();
			}
			else if( e.KeyCode == Keys.Enter || e.KeyCode == Keys.Return )
				OnClick( e );

			base.OnKeyDown(e);
		}

		protected override void OnKeyUp( KeyEventArgs e )
		{
			if( e.KeyCode == Keys.Space )
			{
				bool wasSpaceDown = this.IsSpaceDown;
				this.IsSpaceDown = false;
				Invalidate();

				// Clicks only if the Space press was seen here, so a press cleared by lost focus
				// gives no click.
				if( wasSpaceDown )
					OnClick( e );
			}
			
			base.OnKeyUp( e );
		}

		protected override void OnPaintBackground( PaintEventArgs pevent )
		{
			// Always paint background, we have transparency
			pevent.Graphics.FillRectangle( new SolidBrush( BackColor ), ClientRectangle );
			
			base.OnPaintBackground( pevent );
		}
	}
}
