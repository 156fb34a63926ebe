using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Dalvafen.FreeShapeButton;
using Xunit;

namespace FreeShapeTests
{
	/// <summary>The C# sample programs, each through the form its start creates.</summary>
	public class SampleTests
	{
		static IEnumerable<Control> All(Control root)
		{
			foreach (Control child in root.Controls)
			{
				yield return child;
				foreach (Control grandChild in All(child))
					yield return grandChild;
			}
		}

		[Fact]
		public void Sample3CheckBoxSwitchesLookOnHoverAndShowsCheckedImageAfterClick()
		{
			Ui.Run(() =>
			{
				var form = Ui.Show(new Sample3.TWinForm1());
				Assert.Equal(6, Ui.Messages.Count);
				Assert.All(All(form).OfType<FreeShapeCheckBox>(), c => Assert.NotNull(c.NormalCheckedImage));
				Assert.All(All(form).OfType<FreeShapeRadioButton>(), c => Assert.NotNull(c.NormalUncheckedImage));
				var box = Ui.Find<FreeShapeCheckBox>(form, "FreeShapeCheckBox1");
				Ui.Raise(box, "OnMouseEnter", EventArgs.Empty);
				Ui.Paint(box);
				Assert.Same(box.HoverFont, box.Font);
				Assert.Equal(Color.Blue, box.ForeColor);
				box.Focus();
				Ui.Raise(box, "OnMouseDown", Ui.Mouse(MouseButtons.Left, 5, 5));
				Ui.Raise(box, "OnMouseUp", Ui.Mouse(MouseButtons.Left, 5, 5));
				Ui.Raise(box, "OnClick", EventArgs.Empty);
				Ui.Raise(box, "OnMouseLeave", EventArgs.Empty);
				Ui.SameColor(box.NormalCheckedImage.GetPixel(0, 0), Ui.Paint(box).GetPixel(5, 5));
			});
		}

		[Fact]
		public void Sample1TickBoxSwitchesFitRegionForAllElevenControls()
		{
			Ui.Run(() =>
			{
				var form = Ui.Show(new Sample1.TWinForm1());
				var tick = Ui.Find<CheckBox>(form, "checkBoxFitRegionToStateImage");
				var fits = new List<Func<bool>>();
				fits.AddRange(All(form).OfType<FreeShapeButton>().Select(c => (Func<bool>)(() => c.FitRegionToStateImage)));
				fits.AddRange(All(form).OfType<FreeShapeCheckBox>().Select(c => (Func<bool>)(() => c.FitRegionToStateImage)));
				fits.AddRange(All(form).OfType<FreeShapeRadioButton>().Select(c => (Func<bool>)(() => c.FitRegionToStateImage)));
				Assert.Equal(11, fits.Count);
				Assert.Equal(11, Ui.Messages.Count);
				Assert.All(fits, fit => Assert.False(fit()));
				tick.Checked = true;
				Assert.All(fits, fit => Assert.True(fit()));
				tick.Checked = false;
				Assert.All(fits, fit => Assert.False(fit()));
			});
		}

		/// <summary>
		/// Sample6's form, in its Delphi and C# versions: shaped by its image, dragged by the left
		/// button, toggled by the right, closed by a double click.
		/// </summary>
		internal static void Sample6FormDragsTogglesAndCloses(FreeShapeForm form)
		{
			Ui.Show(form);
			Assert.Equal(12, Ui.Messages.Count);
			Ui.Paint(form);
			Point client = form.PointToScreen(Point.Empty);
			Assert.True(form.Region.IsVisible(client.X - form.Left, client.Y - form.Top));

			FreeShapeButton pad = Ui.Find<FreeShapeButton>(form, "freeShapeButtonCenter");
			pad.Focus();
			Ui.Raise(pad, "OnMouseEnter", EventArgs.Empty);
			Ui.Raise(pad, "OnMouseMove", Ui.Mouse(MouseButtons.None, 20, 20));
			Ui.Raise(pad, "OnMouseDown", Ui.Mouse(MouseButtons.Left, 20, 20));
			Ui.Paint(pad);
			Ui.SameColor(pad.ActiveImage.GetPixel(20, 20), Ui.OnScreen(pad, 20, 20));
			Ui.Raise(pad, "OnMouseUp", Ui.Mouse(MouseButtons.Left, 20, 20));
			Ui.Paint(pad);
			Ui.SameColor(pad.NormalImage.GetPixel(20, 20), Ui.OnScreen(pad, 20, 20));

			Point start = form.Location;
			Ui.Raise(form, "OnMouseDown", Ui.Mouse(MouseButtons.Left, 10, 10));
			Ui.Raise(form, "OnMouseMove", Ui.Mouse(MouseButtons.Left, 30, 25));
			Ui.Raise(form, "OnMouseUp", Ui.Mouse(MouseButtons.Left, 30, 25));
			Assert.Equal(new Point(start.X + 20, start.Y + 15), form.Location);
			Ui.Raise(form, "OnMouseMove", Ui.Mouse(MouseButtons.None, 50, 50));
			Assert.Equal(new Point(start.X + 20, start.Y + 15), form.Location);

			Ui.Raise(form, "OnMouseDown", Ui.Mouse(MouseButtons.Right, 10, 10));
			Ui.Paint(form);
			Assert.False(form.FitRegionToStateImage);
			Assert.Null(form.Region);
			Ui.Raise(form, "OnMouseDown", Ui.Mouse(MouseButtons.Right, 10, 10));
			Ui.Paint(form);
			Assert.NotNull(form.Region);

			Ui.Raise(form, "OnDoubleClick", EventArgs.Empty);
			Assert.True(form.IsDisposed);
		}

		[Fact]
		public void Sample6DelphiFormIsShapedDraggedToggledAndClosed()
		{
			Ui.Run(() => Sample6FormDragsTogglesAndCloses(new Sample6.TWinForm1()));
		}

		[Fact]
		public void Sample6CSharpFormIsShapedDraggedToggledAndClosed()
		{
			Ui.Run(() => Sample6FormDragsTogglesAndCloses(new Sample6.Form1()));
		}

		[Fact]
		public void Sample5TabsHoldFiveShapedControlsEach()
		{
			Ui.Run(() =>
			{
				var form = Ui.Show(new Sample5.TWinForm1());
				TabControl tabs = All(form).OfType<TabControl>().Single();
				TabPage[] pages = tabs.TabPages.Cast<TabPage>().ToArray();
				Assert.Equal(3, pages.Length);
				foreach (TabPage page in pages)
				{
					tabs.SelectedTab = page;
					Ui.Pump();
					Control[] shaped = page.Controls.Cast<Control>().ToArray();
					Assert.Equal(5, shaped.Length);
					foreach (Control control in shaped)
					{
						Ui.Paint(control);
						Assert.NotNull(control.Region);
					}
				}
				Assert.All(All(form).OfType<FreeShapeButton>(), c => Assert.NotNull(c.NormalImage));
				Assert.All(All(form).OfType<FreeShapeCheckBox>(), c => Assert.NotNull(c.NormalCheckedImage));
				Assert.All(All(form).OfType<FreeShapeRadioButton>(), c => Assert.NotNull(c.NormalCheckedImage));
				Assert.Equal(15, Ui.Messages.Count);
			});
		}

		[Fact]
		public void Sample2ButtonsFitTheirImagesAndTurnActiveWhenPressed()
		{
			Ui.Run(() =>
			{
				var form = Ui.Show(new Sample2.Form1());
				FreeShapeButton[] buttons = form.Controls.OfType<FreeShapeButton>().ToArray();
				Assert.Equal(5, buttons.Length);
				foreach (FreeShapeButton button in buttons)
				{
					Assert.NotNull(button.HoverImage);
					Assert.NotNull(button.ActiveImage);
					Ui.Paint(button);
					Bitmap image = button.NormalImage;
					for (int y = 0; y < button.Height; y++)
						for (int x = 0; x < button.Width; x++)
							Assert.Equal(x < image.Width && y < image.Height && image.GetPixel(x, y).A != 0,
								button.Region.IsVisible(x, y));
				}
				FreeShapeButton center = buttons.Single(b => (string)b.Tag == "Center");
				center.Focus();
				Ui.Raise(center, "OnMouseMove", Ui.Mouse(MouseButtons.None, 5, 5));
				Ui.Raise(center, "OnMouseDown", Ui.Mouse(MouseButtons.Left, 5, 5));
				Ui.SameColor(center.ActiveImage.GetPixel(5, 5), Ui.Paint(center).GetPixel(5, 5));
				Assert.Equal(State.Active, center.State);
			});
		}


		[Fact]
		public void DkaButtonShowsTheFourRootsOrReportsNoConvergence()
		{
			Ui.Run(() =>
			{
				var form = Ui.Show(new sample5.Form1());
				form.Controls.OfType<Button>().Single().PerformClick();
				Assert.Single(Ui.Messages);
				Assert.Equal(new[] { "-1 + 2 j", "-1 - 2 j", "1", "10" },
					Ui.Messages[0].Split(new[] { '\n' }, StringSplitOptions.RemoveEmptyEntries).OrderBy(s => s, StringComparer.Ordinal));
				foreach (sample5.Complex x in (sample5.Complex[])Ui.Field(form, "X"))
				{
					sample5.Complex p = (((x - 9.0) * x - 7.0) * x - 35.0) * x + 50.0;
					Assert.True(sample5.Complex.Abs(p) < 1e-12);
				}

				MethodInfo dka = typeof(sample5.Form1).GetMethod("DKA", BindingFlags.Instance | BindingFlags.NonPublic);
				var a = new double[] { 1, -9, -7, -35, 50 };
				Assert.True((bool)dka.Invoke(form, new object[] { a, 4, 1e-8, 1 }));
				Assert.True(sample5.Complex.Sqrt(new sample5.Complex(3, -4)) == new sample5.Complex(2, -1));
			});
		}
	}
}
