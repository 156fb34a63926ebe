/*
 * Shared static helpers for a shaped button control. They choose a visual State from input flags,
 * then map that state to a font, color, bitmap or clip region, falling back through related states
 * when a slot is empty. They also build a click region from a bitmap's opaque pixels, place
 * content inside a rectangle by alignment, and gate runtime use on a registry value. Each
 * per-state array is indexed by casting State to int, so every array needs a slot for each State
 * value used. SetRegions fills the region array from the bitmap array slot by slot, so the bitmaps
 * must be in place before it runs.
 */
namespace Dalvafen.FreeShapeButton
{
	using System;
	using Microsoft.Win32;
	using System.Drawing;
	using System.Windows.Forms;
	using System.ComponentModel;

	internal class Common
	{
		/// <summary>
		/// Pixels trimmed from each side of the layout rectangle in GetDrawRect when a check area
		/// with nonzero height is present.
		/// </summary>
		const int MARGIN = 2;

		internal Common()
		{
		}

		/// <summary>
		/// Returns zero when the registry key or value is missing or fails the checks below.
		/// Otherwise it returns zyxData modulo the hash of the control's client size text.
		/// VerifyValue recomputes that same expression, so both calls must see the same ClientSize
		/// for the values to match.
		/// </summary>
		internal static int GetValue(Control control, long zyxData)
		{
			RegistryKey key = Registry.CurrentUser.OpenSubKey(
				@"Software\DALVAFEN\FreeShapeButton.NET");
			// With no key, the check is handed to LicenseManager.Validate, which throws when no
			// valid license is found. If it returns, the result is still zero.
			if (key == null)
			{
				LicenseManager.Validate(control.GetType(), control);
				return 0;
			}
			// A missing value reads as 0, which gives a month of 0, fails the month test and
			// returns zero.
			uint val = Convert.ToUInt32(key.GetValue("License", 0));
			uint year = val % 10000U;
			uint month = (val / 10000U);
			uint code = year % 599;
			if (code < 10)
				code += 599;
			if (month < 100 || year < 1000 || code < month ||code >= month + 10)
				return 0;
			return (int)(zyxData % control.ClientSize.ToString().GetHashCode());
		}

		/// <summary>
		/// Checks only at run time; in design mode nothing is shown. The message appears when
		/// either input is zero or the code no longer equals the value GetValue would compute now.
		/// </summary>
		internal static void VerifyValue(Control control, int zyxCode, long zyxData,
			bool designMode)
		{
			if (!designMode)
			{
				if (zyxCode == 0 || zyxData == 0 || 
					zyxCode != (int)(zyxData % control.ClientSize.ToString().GetHashCode()))
					MessageBox.Show("Thanks for your evaluation of our FreeShapeButton.NET !");  
			}
		}

		/// <summary>
		/// Grows each dimension independently to the largest bitmap and skips null slots. Example:
		/// starting at 0x0 with bitmaps 10x30 and 20x5 gives 20x30.
		/// </summary>
		internal static Size MaxSize(Size size, Bitmap[] bmps)
		{
			foreach (Bitmap bmp in bmps)
			{
				if (bmp != null)
				{
					size.Height = Math.Max(size.Height, bmp.Height);
					size.Width = Math.Max(size.Width, bmp.Width);
				}
			}
			return size;
		}

		/// <summary>
		/// Precedence is Disabled, Active, Hover, Focused, DefaultButton, Normal. Active needs the
		/// space key, or a mouse press at a point inside the region, or inside rc when there is no
		/// region. Dragging off the shape while pressed therefore leaves Active. Hover is ignored
		/// while the mouse is down.
		/// </summary>
		internal static State GetState(bool enabled, bool spacePressed, bool mouseDown, 
			Region rgn, Rectangle rc, Point point, bool focused, bool isDefaultButton, bool hover)
		{
			if (!enabled)
				return State.Disabled;

			if (spacePressed || (mouseDown && (rgn != null && rgn.IsVisible(point) || 
					(rgn == null && rc.Contains(point)))))
				return State.Active;

			if (!mouseDown && hover)
				return State.Hover;

			if (focused)
				return State.Focused;

			if (isDefaultButton)
				return State.DefaultButton;

			return State.Normal;
		}

		/// <summary>
		/// Active falls back to Focused, then DefaultButton, then Hover, while Focused and
		/// DefaultButton fall back to each other. When nothing is found, Hover returns currentFont,
		/// so the button keeps the font it already shows. Every other state returns normalFont;
		/// Normal has no case and always gets it.
		/// </summary>
		internal static Font GetFont(Font[] fonts, State state, Font currentFont, 
			Font normalFont)
		{
			if (currentFont == null )
				currentFont = normalFont;

			Font font = null;
			switch (state)
			{
				case State.Hover:
					font = fonts[(int)State.Hover];
					break;
				case State.Active:
					font = (fonts[(int)State.Active] != null ? fonts[(int)State.Active] : 
						(fonts[(int)State.Focused] != null ? fonts[(int)State.Focused] : 
						(fonts[(int)State.DefaultButton] != null ? fonts[(int)State.DefaultButton] : fonts[(int)State.Hover])));
					break;
				case State.Disabled:
					font = fonts[(int)State.Disabled];
					break;
				case State.Focused:
					font = (fonts[(int)State.Focused] != null ? fonts[(int)State.Focused] : fonts[(int)State.DefaultButton]);
					break;
				case State.DefaultButton:
					font = (fonts[(int)State.DefaultButton] != null ? fonts[(int)State.DefaultButton] : fonts[(int)State.Focused]);
					break;
			}
			return font != null ? font : 
				(state != State.Hover ? normalFont : currentFont);
		}

		/// <summary>
		/// Same fallback chain as GetFont, with Color.Empty marking an unset slot and Hover keeping
		/// currentColor when nothing is found.
		/// </summary>
		internal static Color GetColor(Color[] colors, State state, Color currentColor, 
			Color normalColor)
		{
			if (currentColor == Color.Empty)
				currentColor = normalColor;

			Color color = Color.Empty;
			switch (state)
			{
				case State.Hover:
					color = colors[(int)State.Hover];
					break;
				case State.Active:
					color = (colors[(int)State.Active] != Color.Empty ? colors[(int)State.Active] : 
						(colors[(int)State.Focused] != Color.Empty ? colors[(int)State.Focused] : 
						(colors[(int)State.DefaultButton] != Color.Empty ? colors[(int)State.DefaultButton] : colors[(int)State.Hover])));
					break;
				case State.Disabled:
					color = colors[(int)State.Disabled];
					break;
				case State.Focused:
					color = (colors[(int)State.Focused] != Color.Empty ? colors[(int)State.Focused] : colors[(int)State.DefaultButton]);
					break;
				case State.DefaultButton:
					color = (colors[(int)State.DefaultButton] != Color.Empty ? colors[(int)State.DefaultButton] : colors[(int)State.Focused]);
					break;
			}
			return color != Color.Empty ? color : 
				(state != State.Hover ? normalColor : currentColor);
		}

		/// <summary>
		/// Uses the same fallback chain, but any state left unresolved, Hover included, returns the
		/// Normal slot, which may itself be null.
		/// </summary>
		internal static Bitmap GetBitmap(Bitmap[] bmps, State state, Bitmap currentBmp)
		{
			if (currentBmp == null )
				currentBmp = bmps[(int)State.Normal];

			Bitmap bitmap = null;
			switch (state)
			{
				case State.Hover:
					bitmap = bmps[(int)State.Hover];
					break;
				case State.Active:
					bitmap = (bmps[(int)State.Active] != null ? bmps[(int)State.Active] : 
						(bmps[(int)State.Focused] != null ? bmps[(int)State.Focused] : 
						(bmps[(int)State.DefaultButton] != null ? bmps[(int)State.DefaultButton] : bmps[(int)State.Hover])));
					break;
				case State.Disabled:
					bitmap = bmps[(int)State.Disabled];
					break;
				case State.Focused:
					bitmap = (bmps[(int)State.Focused] != null ? bmps[(int)State.Focused] : bmps[(int)State.DefaultButton]);
					break;
				case State.DefaultButton:
					bitmap = (bmps[(int)State.DefaultButton] != null ? bmps[(int)State.DefaultButton] : bmps[(int)State.Focused]);
					break;
			}
			return bitmap != null ? bitmap : bmps[(int)State.Normal];
		}

		/// <summary>
		/// Resolves like GetBitmap: an unresolved state returns the Normal slot, and a null result
		/// means the shape has no region for that state.
		/// </summary>
		internal static Region GetRegion(Region[] rgns, State state, Region currentRgn)
		{
			if (currentRgn == null)
				currentRgn = rgns[(int)State.Normal];

			Region rgn = null;
			switch (state)
			{
				case State.Hover:
					rgn = rgns[(int)State.Hover];
					break;
				case State.Active:
					rgn = rgns[(int)State.Active] != null ? rgns[(int)State.Active] : 
						(rgns[(int)State.Focused] != null ? rgns[(int)State.Focused] : 
						(rgns[(int)State.DefaultButton] != null ? rgns[(int)State.DefaultButton] : rgns[(int)State.Hover]));
					break;
				case State.Disabled:
					rgn = rgns[(int)State.Disabled];
					break;
				case State.Focused:
					rgn = rgns[(int)State.Focused] != null ? rgns[(int)State.Focused] : rgns[(int)State.DefaultButton];
					break;
				case State.DefaultButton:
					rgn = rgns[(int)State.DefaultButton] != null ? rgns[(int)State.DefaultButton] : rgns[(int)State.Focused];
					break;
			}
			return rgn != null ? rgn : rgns[(int)State.Normal];
		}

		/// <summary>
		/// Scans rows from rc.Y down to the bitmap height and adds one rectangle for each
		/// horizontal run of pixels with nonzero alpha. rc is reused as the run rectangle, so its X
		/// and Width are overwritten for each run. Example: a row with alpha 0,255,255,0,255 adds
		/// runs at x=1 width 2 and x=4 width 1. Cost is one GetPixel call per pixel.
		/// </summary>
		internal static Region GetBitmapRegion(Rectangle rc, Bitmap bmp)
		{
			if (bmp == null)
				return null;

			Region rgn = new Region(rc);
			// Starts empty so that only the unions below add area.
			rgn.MakeEmpty();
			// Each run is one pixel tall.
			rc.Height = 1;

			while (rc.Y < bmp.Height)
			{
				for (int x = 0 ; x < bmp.Width ; x++)
				{
					Color color = bmp.GetPixel(x, rc.Y);
					if (color.A != 0)
					{
						rc.X = x;
						rc.Width = 1;

						x++;

						for (; x < bmp.Width; x++)
						{
							color = bmp.GetPixel(x, rc.Y);
							if (color.A == 0)
								break;

							rc.Width ++;
						}
						rgn.Union(rc);
					}
				}
				rc.Y++;
			}
			return rgn;
		}

		/// <summary>
		/// Requires bmps to be at least as long as rgns. A null bitmap gives a null region in that
		/// slot, which GetRegion then treats as unset.
		/// </summary>
		internal static void SetRegions(Rectangle rc, Region[] rgns, Bitmap[] bmps)
		{
			for (int i = 0 ; i < rgns.Length ; i++)
				rgns[i] = GetBitmapRegion(rc, bmps[i]);
		}

		/// <summary>
		/// Cuts the check area from the side named by checkAlign, shrinks the rest by MARGIN when
		/// the check has height, then places a block of the given size by align.
		/// </summary>
		internal static RectangleF GetDrawRect(Rectangle rc, ContentAlignment checkAlign, 
			Size checkSize,	ContentAlignment align, SizeF size, RightToLeft rightToLeft)
		{
			// Right-to-left swaps left and right for both alignments; center alignments are
			// unchanged.
			if (rightToLeft == RightToLeft.Yes)
			{
				switch (checkAlign)
				{
					case ContentAlignment.BottomLeft:
						checkAlign = ContentAlignment.BottomRight;
						break;
					case ContentAlignment.BottomRight:
						checkAlign = ContentAlignment.BottomLeft;
						break;
					case ContentAlignment.MiddleLeft:
						checkAlign = ContentAlignment.MiddleRight;
						break;
					case ContentAlignment.MiddleRight:
						checkAlign = ContentAlignment.MiddleLeft;
						break;
					case ContentAlignment.TopLeft:
						checkAlign = ContentAlignment.TopRight;
						break;
					case ContentAlignment.TopRight:
						checkAlign = ContentAlignment.TopLeft;
						break;
				}
				switch (align)
				{
					case ContentAlignment.BottomLeft:
						align = ContentAlignment.BottomRight;
						break;
					case ContentAlignment.BottomRight:
						align = ContentAlignment.BottomLeft;
						break;
					case ContentAlignment.MiddleLeft:
						align = ContentAlignment.MiddleRight;
						break;
					case ContentAlignment.MiddleRight:
						align = ContentAlignment.MiddleLeft;
						break;
					case ContentAlignment.TopLeft:
						align = ContentAlignment.TopRight;
						break;
					case ContentAlignment.TopRight:
						align = ContentAlignment.TopLeft;
						break;
				}
			}
			// Left alignments shift X past the check and share the width cut with right
			// alignments; TopCenter shifts Y and shares the height cut. MiddleCenter cuts nothing.
			// Example: rc 0,0,100,40 with a 13x13 MiddleLeft check becomes 13,0,87,40, then
			// 15,2,83,36 after the margin.
			switch (checkAlign)
			{
				case ContentAlignment.BottomCenter:
					rc.Height -= checkSize.Height;
					break;
				case ContentAlignment.BottomLeft:
				case ContentAlignment.MiddleLeft:
				case ContentAlignment.TopLeft:
					rc.X += checkSize.Width;
					goto case ContentAlignment.BottomRight;
				case ContentAlignment.BottomRight:
				case ContentAlignment.MiddleRight:
				case ContentAlignment.TopRight:
					rc.Width -= checkSize.Width;
					break;
				case ContentAlignment.TopCenter:
					rc.Y += checkSize.Height;
					goto case ContentAlignment.BottomCenter;
			}
			if (checkSize.Height > 0)
				rc.Inflate(-MARGIN, -MARGIN);

			// Centering uses float halves, so the result can fall between pixels. For example,
			// width 83 with a block width of 40 gives x = 15 + 21.5 = 36.5.
			float x = rc.Left;
			switch (align)
			{
				case ContentAlignment.TopCenter:
				case ContentAlignment.MiddleCenter:
				case ContentAlignment.BottomCenter:
					x += (rc.Width - size.Width) / 2f;
					break;
				case ContentAlignment.TopRight:
				case ContentAlignment.MiddleRight:
				case ContentAlignment.BottomRight:
					x = rc.Right - size.Width;
					break;
			}
			float y = rc.Top;
			switch (align)
			{
				case ContentAlignment.MiddleLeft:
				case ContentAlignment.MiddleCenter:
				case ContentAlignment.MiddleRight:
					y += (rc.Height - size.Height) / 2f;
					break;
				case ContentAlignment.BottomLeft:
				case ContentAlignment.BottomCenter:
				case ContentAlignment.BottomRight:
					y = rc.Bottom - size.Height;
					break;
			}
			return new RectangleF(x, y, size.Width, size.Height);
		}
	}
}
