using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Dalvafen.FreeShapeButton;
using Xunit;

namespace FreeShapeTests
{
	/// <summary>The rules in Common that every control rests on.</summary>
	public class CommonTests
	{
		static readonly Rectangle Box = new Rectangle(0, 0, 20, 20);

		static State StateOf(bool enabled = true, bool space = false, bool mouseDown = false,
			Region rgn = null, int x = 5, bool focused = false, bool isDefault = false, bool hover = false)
		{
			return Common.GetState(enabled, space, mouseDown, rgn, Box, new Point(x, 5), focused, isDefault, hover);
		}

		[Fact]
		public void StatePriorityIsDisabledActiveHoverFocusedDefaultNormal()
		{
			Assert.Equal(State.Disabled, StateOf(enabled: false, space: true, mouseDown: true, focused: true, isDefault: true, hover: true));
			Assert.Equal(State.Active, StateOf(space: true, focused: true, hover: true));
			Assert.Equal(State.Active, StateOf(mouseDown: true, hover: true));
			Assert.Equal(State.Hover, StateOf(focused: true, isDefault: true, hover: true));
			Assert.Equal(State.Focused, StateOf(focused: true, isDefault: true));
			Assert.Equal(State.DefaultButton, StateOf(isDefault: true));
			Assert.Equal(State.Normal, StateOf());
		}

		[Fact]
		public void PressOutsideTheRegionIsNotActiveAndHidesHover()
		{
			var left = new Region(new Rectangle(0, 0, 10, 20));
			Assert.Equal(State.Active, StateOf(mouseDown: true, rgn: left, x: 5));
			Assert.Equal(State.Normal, StateOf(mouseDown: true, rgn: left, x: 15, hover: true));
			Assert.Equal(State.Normal, StateOf(mouseDown: true, x: 25, hover: true));
		}

		[Fact]
		public void ActiveFallsBackThroughFocusedDefaultButtonAndHover()
		{
			var hover = new Bitmap(1, 1);
			var focused = new Bitmap(1, 1);
			var normal = new Bitmap(1, 1);
			var bmps = new Bitmap[6];
			bmps[0] = normal;
			bmps[1] = hover;
			Assert.Same(hover, Common.GetBitmap(bmps, State.Active, null));
			bmps[5] = focused;
			Assert.Same(focused, Common.GetBitmap(bmps, State.Active, null));
			Assert.Same(focused, Common.GetBitmap(bmps, State.Focused, null));
			Assert.Same(normal, Common.GetBitmap(bmps, State.Disabled, hover));

			var colors = new Color[6];
			colors[4] = Color.Red;
			Assert.Equal(Color.Red, Common.GetColor(colors, State.Active, Color.Blue, Color.Black));
			Assert.Equal(Color.Red, Common.GetColor(colors, State.DefaultButton, Color.Blue, Color.Black));
			Assert.Equal(Color.Blue, Common.GetColor(colors, State.Hover, Color.Blue, Color.Black));
			Assert.Equal(Color.Black, Common.GetColor(colors, State.Normal, Color.Blue, Color.Black));
			colors[3] = Color.Gray;
			Assert.Equal(Color.Gray, Common.GetColor(colors, State.Disabled, Color.Blue, Color.Black));
		}

		[Fact]
		public void HoverKeepsTheCurrentFontAndOtherStatesFallBackToTheNormalFont()
		{
			Font normal = SystemFonts.DefaultFont, current = new Font(normal, FontStyle.Bold), hover = new Font(normal, FontStyle.Italic);
			var fonts = new Font[6];
			Assert.Same(current, Common.GetFont(fonts, State.Hover, current, normal));
			Assert.Same(normal, Common.GetFont(fonts, State.Disabled, current, normal));
			Assert.Same(normal, Common.GetFont(fonts, State.Hover, null, normal));
			fonts[1] = hover;
			Assert.Same(hover, Common.GetFont(fonts, State.Active, current, normal));
			Assert.Same(normal, Common.GetFont(fonts, State.Focused, current, normal));
		}

		[Fact]
		public void RegionHoldsTheOpaqueRunsOfEachRow()
		{
			var bmp = Ui.Image(10, 2, Color.Red, 7);
			for (int x = 0; x < 3; x++)
				bmp.SetPixel(x, 0, Color.Transparent);
			bmp.SetPixel(9, 0, Color.Red);
			bmp.SetPixel(4, 1, Color.Transparent);
			Region rgn = Common.GetBitmapRegion(new Rectangle(0, 0, 10, 2), bmp);
			string row0 = "", row1 = "";
			for (int x = 0; x < 10; x++)
			{
				row0 += rgn.IsVisible(x, 0) ? "#" : ".";
				row1 += rgn.IsVisible(x, 1) ? "#" : ".";
			}
			Assert.Equal("...####..#", row0);
			Assert.Equal("####.##...", row1);
			Assert.Null(Common.GetBitmapRegion(Box, null));
		}

		[Fact]
		public void TextIsPlacedBesideTheCheckMarkAndMirroredRightToLeft()
		{
			var rc = new Rectangle(0, 0, 100, 20);
			var text = new SizeF(40, 12);
			Assert.Equal(new RectangleF(36.5f, 4, 40, 12), Common.GetDrawRect(rc, ContentAlignment.MiddleLeft,
				new Size(13, 13), ContentAlignment.MiddleCenter, text, RightToLeft.No));
			Assert.Equal(new RectangleF(23.5f, 4, 40, 12), Common.GetDrawRect(rc, ContentAlignment.MiddleLeft,
				new Size(13, 13), ContentAlignment.MiddleCenter, text, RightToLeft.Yes));
			Assert.Equal(new RectangleF(58, 4, 40, 12), Common.GetDrawRect(rc, ContentAlignment.MiddleRight,
				new Size(13, 13), ContentAlignment.MiddleLeft, text, RightToLeft.Yes));
			Assert.Equal(new RectangleF(2, 15, 40, 12), Common.GetDrawRect(new Rectangle(0, 0, 100, 40), ContentAlignment.TopCenter,
				new Size(13, 13), ContentAlignment.TopLeft, text, RightToLeft.No));
			Assert.Equal(new RectangleF(60, 8, 40, 12), Common.GetDrawRect(rc, ContentAlignment.MiddleCenter,
				Size.Empty, ContentAlignment.BottomRight, text, RightToLeft.No));
		}

		/// <summary>Two frames of 4x4 pixels, 100 ms each: red, then blue.</summary>
		static Bitmap Gif()
		{
			return new Bitmap(new MemoryStream(Convert.FromBase64String(
				"R0lGODlhBAAEAPAAAP8AAAAA/yH/C05FVFNDQVBFMi4wAwEAAAAh+QQACgAAACwAAAAABAAEAAACCgQIECBAgAABAgUAIfkEAAoAAAAsAAAAAAQABAAAAgpMmDBhwoQJEyYFADs=")));
		}

		[Fact]
		public void AnimatedStateImageAdvancesAFrameOnEachPaint()
		{
			Ui.Run(() =>
			{
				var button = new FreeShapeButton { Size = new Size(4, 4), NormalImage = Gif() };
				var form = new Form();
				form.Controls.Add(button);
				Ui.Show(form);
				var shot = new Bitmap(4, 4);
				button.DrawToBitmap(shot, new Rectangle(0, 0, 4, 4));
				Color first = shot.GetPixel(1, 1);
				button.DrawToBitmap(shot, new Rectangle(0, 0, 4, 4));
				Assert.NotEqual(first, shot.GetPixel(1, 1));
				button.DrawToBitmap(shot, new Rectangle(0, 0, 4, 4));
				Assert.Equal(first, shot.GetPixel(1, 1));
			});
		}

		[Fact]
		public void AnimationOfAStateImageNoLongerShownStops()
		{
			Ui.Run(() =>
			{
				var box = new FreeShapeCheckBox
				{
					Appearance = Appearance.Button,
					Size = new Size(4, 4),
					NormalUncheckedImage = Gif(),
					NormalCheckedImage = Ui.Image(4, 4, Color.Lime),
				};
				var form = new Form();
				form.Controls.Add(box);
				Ui.Show(form);
				int paints = 0;
				box.Paint += (s, e) => paints++;
				box.Checked = true;
				Ui.Paint(box);
				paints = 0;
				for (DateTime end = DateTime.Now.AddMilliseconds(400); DateTime.Now < end; )
					Ui.Pump();
				Assert.Equal(0, paints);
			});
		}
	}
}
