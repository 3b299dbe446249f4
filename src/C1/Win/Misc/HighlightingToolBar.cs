/*
 * Gives toolbar buttons a hover image by exchanging the image at the button's ImageIndex in
 * ImageList with the one in ImageListHi, and exchanging it again to restore. Entering, moving
 * over, pressing and leaving the control drive _trackMouse, _captured and _highlightedButton, so
 * at most one button is swapped at a time.
 */
namespace C1.Win.Misc
{
	using System;
	using System.Drawing;
	using System.ComponentModel;
	using System.Windows.Forms;

	/// <summary>
	/// Highlights its tool bar buttons when the mouse hovers over them.
	/// </summary>
	[ToolboxItem(false)]
	public class HighlightingToolBar : ToolBar
	{
		private System.ComponentModel.IContainer components;
		private ImageList _imageListHi = null;
		private bool _trackMouse = false;
		/// <summary>
		/// Points to the button whose ImageList slot currently holds the highlight image; null
		/// means neither list is swapped.
		/// </summary>
		private ToolBarButton _highlightedButton = null;
		/// <summary>
		/// Stays true from mouse down to mouse up, so the highlight does not move while a button is
		/// pressed.
		/// </summary>
		private bool _captured = false;

		#region core
		public HighlightingToolBar()
		{
			InitializeComponent();
		}
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
		}
		public ImageList ImageListHi
		{
			get { return _imageListHi; }
			set
			{
				// A new delegate with the same target and method still removes the old
				// subscription, so a replaced list no longer triggers handle recreation here.
				if (_imageListHi != value)
				{
					EventHandler eh = new EventHandler(ImageListHiRecreateHandle);
					if (_imageListHi != null)
					{
						_imageListHi.RecreateHandle -= eh;
					}
					_imageListHi = value;
					if (value != null)
					{
						value.RecreateHandle += eh;
					}
					if (IsHandleCreated)
					{
						RecreateHandle();
					}
				}
			}
		}
		private void ImageListHiRecreateHandle(object sender, EventArgs e)
		{
			if (IsHandleCreated)
			{
				RecreateHandle();
			}
		}
		#endregion core

		#region supporting routines
		/// <summary>
		/// Swapping the same index a second time restores both lists, because the exchange undoes
		/// itself.
		/// </summary>
		private void Unhighlight()
		{
			if (_highlightedButton != null)
			{
				SwapImages(_highlightedButton.ImageIndex);
				Invalidate(_highlightedButton.Rectangle);
				_highlightedButton = null;
			}
		}
		private void SwapImages(int idx)
		{
			Image t = this.ImageList.Images[idx];
			this.ImageList.Images[idx] = _imageListHi.Images[idx];
			_imageListHi.Images[idx] = t;
		}
		#endregion supporting routines

		#region event handlers
		protected override void OnMouseMove(MouseEventArgs e)
		{
			if (_trackMouse && !_captured)
			{
				bool overHighlighted = false;
				if (_highlightedButton != null)
				{
					overHighlighted = _highlightedButton.Rectangle.Contains(e.X, e.Y);
				}
				// If the pointer lies on no button, the current highlight stays until another
				// button is entered or the mouse leaves.
				if (!overHighlighted)
				{
					foreach (ToolBarButton b in this.Buttons)
					{
						if (b.Rectangle.Contains(e.X, e.Y))
						{
							Unhighlight();
							// Disabled buttons and buttons with no image are left unhighlighted,
							// after the previous highlight has been cleared.
							if (!b.Enabled || b.ImageIndex < 0) break;
							_highlightedButton = b;
							SwapImages(b.ImageIndex);
							Invalidate(b.Rectangle);
							break;
						}
					}
				}
			}
			base.OnMouseMove(e);
		}
		protected override void OnMouseEnter(EventArgs e)
		{
			// Tracking starts only when a highlight list exists and the form has focus.
			if (_imageListHi != null && FindForm().ContainsFocus)
			{
				_trackMouse = true;
			}
			base.OnMouseEnter(e);
		}
		protected override void OnMouseLeave(EventArgs e)
		{
			_trackMouse = false;
			base.OnMouseLeave(e);
			Unhighlight();
		}
		protected override void OnMouseDown(MouseEventArgs e)
		{
			base.OnMouseDown(e);
			_captured = true;
		}
		protected override void OnMouseUp(MouseEventArgs e)
		{
			base.OnMouseUp(e);
			_captured = false;
			// On release, a highlighted button that is now disabled gets its normal image back.
			if (_highlightedButton != null && !_highlightedButton.Enabled)
			{
				Unhighlight();
			}
		}
		#endregion event handlers

		#region custom designer support
		/// <summary>
		/// Exposes the protected RecreateHandle, guarded so that it does nothing before a handle
		/// exists.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void DoRecreateHandle()
		{
			if (IsHandleCreated)
			{
				RecreateHandle();
			}
		}
		#endregion custom designer support
	}
}
