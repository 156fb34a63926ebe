using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Dalvafen.FreeShapeButton;
using Xunit;

namespace FreeShapeTests
{
	/// <summary>
	/// Each control on a shown form: its state follows the input, the state's image, font and
	/// colours are drawn and the user's own come back, the region fits the opaque pixels of the
	/// state image, and StateChanged fires once per change.
	/// </summary>
	public class ControlTests
	{
		static readonly Font UserFont = new Font(FontFamily.GenericSansSerif, 9f);
		static readonly Font HoverFont = new Font(FontFamily.GenericSansSerif, 12f, FontStyle.Bold);

		static List<State> Record(Control control)
		{
			var changes = new List<State>();
			control.GetType().GetEvent("StateChanged").AddEventHandler(control,
				new StateChangedEventHandler((s, e) => changes.Add(e.State)));
			return changes;
		}

		static Form Host(params Control[] controls)
		{
			var form = new Form();
			form.Controls.Add(new TextBox { Location = new Point(0, 100) });
			form.Controls.AddRange(controls);
			return form;
		}

		[Fact]
		public void ButtonStateFollowsMouseKeyboardFocusAndEnabled()
		{
			Ui.Run(() =>
			{
				var button = new FreeShapeButton
				{
					Size = new Size(40, 20),
					Font = UserFont,
					ForeColor = Color.Black,
					NormalImage = Ui.Image(40, 20, Color.Red, 30),
					HoverImage = Ui.Image(40, 20, Color.Lime, 30),
					ActiveImage = Ui.Image(40, 20, Color.Blue, 30),
					DisabledImage = Ui.Image(40, 20, Color.Gray, 30),
					FocusedImage = Ui.Image(40, 20, Color.Yellow, 30),
					DefaultButtonImage = Ui.Image(40, 20, Color.Orange, 30),
					DefaultButtonForeColor = Color.Purple,
					HoverFont = HoverFont,
					HoverForeColor = Color.Green,
					FitRegionToStateImage = true,
				};
				var changes = Record(button);
				Form form = Host(button);
				form.AcceptButton = button;
				Ui.Show(form);
				Ui.SameColor(Color.Orange, Ui.Paint(button).GetPixel(5, 5));
				Assert.Equal(State.DefaultButton, button.State);
				Assert.Equal(Color.Purple, button.ForeColor);
				Assert.True(button.Region.IsVisible(29, 10));
				Assert.False(button.Region.IsVisible(30, 10));

				Ui.Raise(button, "OnMouseEnter", EventArgs.Empty);
				Ui.Raise(button, "OnMouseMove", Ui.Mouse(MouseButtons.None, 5, 5));
				Ui.SameColor(Color.Lime, Ui.Paint(button).GetPixel(5, 5));
				Assert.Equal(State.Hover, button.State);
				Assert.Same(HoverFont, button.Font);
				Assert.Equal(Color.Green, button.ForeColor);

				button.Focus();
				Ui.Raise(button, "OnMouseDown", Ui.Mouse(MouseButtons.Left, 5, 5));
				Ui.SameColor(Color.Blue, Ui.Paint(button).GetPixel(5, 5));
				Assert.Equal(State.Active, button.State);

				Ui.Raise(button, "OnMouseUp", Ui.Mouse(MouseButtons.Left, 5, 5));
				Ui.Raise(button, "OnMouseLeave", EventArgs.Empty);
				Ui.SameColor(Color.Yellow, Ui.Paint(button).GetPixel(5, 5));
				Assert.Equal(State.Focused, button.State);
				Assert.Same(UserFont, button.Font);
				Assert.Equal(Color.Purple, button.ForeColor);

				Ui.Raise(button, "OnKeyDown", new KeyEventArgs(Keys.Space));
				Ui.Paint(button);
				Assert.Equal(State.Active, button.State);
				Ui.Raise(button, "OnKeyUp", new KeyEventArgs(Keys.Space));
				Ui.Paint(button);
				Assert.Equal(State.Focused, button.State);

				button.Enabled = false;
				Ui.SameColor(Color.Gray, Ui.Paint(button).GetPixel(5, 5));
				Assert.Equal(Color.Black, button.ForeColor);
				Assert.Equal("DefaultButton,Hover,Active,Focused,Active,Focused,Disabled", string.Join(",", changes));

				button.FitSizeToStateImage = true;
				Assert.Equal(new Size(40, 20), button.Size);
			});
		}

		[Fact]
		public void CheckBoxDrawsTheImagesOfItsCheckState()
		{
			Ui.Run(() =>
			{
				var box = new FreeShapeCheckBox
				{
					Appearance = Appearance.Button,
					ThreeState = true,
					Size = new Size(40, 20),
					NormalUncheckedImage = Ui.Image(40, 20, Color.Red, 30),
					HoverUncheckedImage = Ui.Image(40, 20, Color.Pink, 30),
					NormalCheckedImage = Ui.Image(40, 20, Color.Blue, 20),
					HoverCheckedImage = Ui.Image(40, 20, Color.Lime, 20),
					NormalIndeterminateImage = Ui.Image(40, 20, Color.Yellow, 10),
					FitRegionToStateImage = true,
				};
				var changes = Record(box);
				Ui.Show(Host(box));
				Ui.SameColor(Color.Red, Ui.Paint(box).GetPixel(5, 5));
				Assert.True(box.Region.IsVisible(25, 5));

				box.CheckState = CheckState.Checked;
				Ui.SameColor(Color.Blue, Ui.Paint(box).GetPixel(5, 5));
				Assert.False(box.Region.IsVisible(25, 5));

				Ui.Raise(box, "OnMouseEnter", EventArgs.Empty);
				Ui.SameColor(Color.Lime, Ui.Paint(box).GetPixel(5, 5));

				box.CheckState = CheckState.Indeterminate;
				Ui.SameColor(Color.Yellow, Ui.Paint(box).GetPixel(5, 5));
				Assert.False(box.Region.IsVisible(15, 5));

				box.CheckState = CheckState.Unchecked;
				Ui.SameColor(Color.Pink, Ui.Paint(box).GetPixel(5, 5));
				Assert.Equal("Hover", string.Join(",", changes));
			});
		}

		[Fact]
		public void RadioButtonDrawsTheImageOfItsCheckedState()
		{
			Ui.Run(() =>
			{
				RadioButton[] radios = new RadioButton[2];
				for (int i = 0; i < 2; i++)
					radios[i] = new FreeShapeRadioButton
					{
						Appearance = Appearance.Button,
						Location = new Point(0, i * 30),
						Size = new Size(40, 20),
						NormalUncheckedImage = Ui.Image(40, 20, Color.Red),
						NormalCheckedImage = Ui.Image(40, 20, Color.Blue),
						ActiveCheckedImage = Ui.Image(40, 20, Color.Lime),
					};
				var first = (FreeShapeRadioButton)radios[0];
				Ui.Show(Host(radios));
				Ui.SameColor(Color.Red, Ui.Paint(first).GetPixel(5, 5));
				first.Checked = true;
				Ui.SameColor(Color.Blue, Ui.Paint(first).GetPixel(5, 5));
				first.Focus();
				Ui.Raise(first, "OnKeyDown", new KeyEventArgs(Keys.Space));
				Ui.SameColor(Color.Lime, Ui.Paint(first).GetPixel(5, 5));
				Assert.Equal(State.Active, first.State);
				Ui.Raise(first, "OnKeyUp", new KeyEventArgs(Keys.Space));
				radios[1].Checked = true;
				Ui.SameColor(Color.Red, Ui.Paint(first).GetPixel(5, 5));
			});
		}

		[Fact]
		public void LabelShowsHoverAndActiveLooksAndGreysWhenDisabled()
		{
			Ui.Run(() =>
			{
				var label = new FreeShapeLabel
				{
					Size = new Size(40, 20),
					Font = UserFont,
					NormalImage = Ui.Image(40, 20, Color.Red),
					HoverImage = Ui.Image(40, 20, Color.Lime),
					ActiveImage = Ui.Image(40, 20, Color.Blue),
					HoverFont = HoverFont,
					FitRegionToStateImage = true,
				};
				var changes = Record(label);
				Ui.Show(Host(label));
				Ui.SameColor(Color.Red, Ui.Paint(label).GetPixel(5, 5));
				// A repaint in the same state keeps the region: a new one would redraw it again.
				Region fitted = label.Region;
				Ui.Paint(label);
				Assert.Same(fitted, label.Region);
				Ui.Raise(label, "OnMouseEnter", EventArgs.Empty);
				Ui.SameColor(Color.Lime, Ui.Paint(label).GetPixel(5, 5));
				Assert.Same(HoverFont, label.Font);
				Ui.Raise(label, "OnMouseMove", Ui.Mouse(MouseButtons.None, 5, 5));
				Ui.Raise(label, "OnMouseDown", Ui.Mouse(MouseButtons.Left, 5, 5));
				Ui.SameColor(Color.Blue, Ui.Paint(label).GetPixel(5, 5));
				Ui.Raise(label, "OnMouseUp", Ui.Mouse(MouseButtons.Left, 5, 5));
				Ui.Raise(label, "OnMouseLeave", EventArgs.Empty);
				Ui.SameColor(Color.Red, Ui.Paint(label).GetPixel(5, 5));
				Assert.Same(UserFont, label.Font);
				label.Enabled = false;
				Color grey = Ui.Paint(label).GetPixel(5, 5);
				Assert.Equal(grey.R, grey.G);
				Assert.Equal("Hover,Active,Normal,Disabled", string.Join(",", changes));
			});
		}

		[Fact]
		public void LinkLabelShowsItsStateImagesAndFocus()
		{
			Ui.Run(() =>
			{
				// The pixel looked at lies inside the link's text box (LinkLabel clips its own
				// painting there) and between the focus rectangle and the first letter.
				var link = new FreeShapeLinkLabel
				{
					Text = "link",
					Size = new Size(40, 20),
					NormalImage = Ui.Image(40, 20, Color.Red, 30),
					HoverImage = Ui.Image(40, 20, Color.Lime, 30),
					FocusedImage = Ui.Image(40, 20, Color.Yellow, 20),
					DisabledImage = Ui.Image(40, 20, Color.Gray, 30),
					FitRegionToStateImage = true,
				};
				Ui.Show(Host(link));
				Ui.SameColor(Color.Red, Ui.Paint(link).GetPixel(2, 8));
				Ui.Raise(link, "OnMouseEnter", EventArgs.Empty);
				Ui.SameColor(Color.Lime, Ui.Paint(link).GetPixel(2, 8));
				Ui.Raise(link, "OnMouseLeave", EventArgs.Empty);
				link.Focus();
				Ui.SameColor(Color.Yellow, Ui.Paint(link).GetPixel(2, 8));
				Assert.Equal(State.Focused, link.State);
				Assert.False(link.Region.IsVisible(25, 1));
				link.Enabled = false;
				Ui.SameColor(Color.Gray, Ui.Paint(link).GetPixel(2, 8));
			});
		}

		[Fact]
		public void PanelFitsItsRegionAndSizeToTheStateImage()
		{
			Ui.Run(() =>
			{
				var panel = new FreeShapePanel
				{
					Size = new Size(60, 60),
					NormalImage = Ui.Image(40, 20, Color.Red, 30),
					HoverImage = Ui.Image(44, 24, Color.Lime, 10),
					FitRegionToStateImage = true,
				};
				var changes = Record(panel);
				Ui.Show(Host(panel));
				Ui.SameColor(Color.Red, Ui.Paint(panel).GetPixel(5, 5));
				Assert.True(panel.Region.IsVisible(29, 19));
				Assert.False(panel.Region.IsVisible(29, 20));
				Region fitted = panel.Region;
				Ui.Paint(panel);
				Assert.Same(fitted, panel.Region);
				Ui.Raise(panel, "OnMouseEnter", EventArgs.Empty);
				Ui.SameColor(Color.Lime, Ui.Paint(panel).GetPixel(5, 5));
				Assert.False(panel.Region.IsVisible(29, 19));
				panel.FitRegionToStateImage = false;
				Ui.Paint(panel);
				Assert.Null(panel.Region);
				panel.FitSizeToStateImage = true;
				Assert.Equal(new Size(44, 24), panel.Size);
				Assert.Equal("Hover", string.Join(",", changes));
			});
		}

		[Fact]
		public void FormTakesTheShapeOfItsImage()
		{
			Ui.Run(() =>
			{
				var form = new FreeShapeForm
				{
					ClientSize = new Size(60, 40),
					NormalImage = Ui.Image(60, 40, Color.Red, 30),
					HoverImage = Ui.Image(60, 40, Color.Lime, 50),
					FitRegionToStateImage = true,
				};
				var changes = Record(form);
				Ui.Show(form);
				Ui.SameColor(Color.Red, Ui.Paint(form).GetPixel(5, 5));
				Point client = form.PointToScreen(Point.Empty);
				Size offset = new Size(client.X - form.Left, client.Y - form.Top);
				Assert.True(form.Region.IsVisible(Point.Add(new Point(29, 5), offset)));
				Assert.False(form.Region.IsVisible(Point.Add(new Point(30, 5), offset)));
				Ui.Raise(form, "OnMouseEnter", EventArgs.Empty);
				Ui.Paint(form);
				Assert.True(form.Region.IsVisible(Point.Add(new Point(49, 5), offset)));
				form.FitRegionToStateImage = false;
				Ui.Paint(form);
				Assert.Null(form.Region);
				Assert.Equal("Focused,Hover", string.Join(",", changes));
			});
		}

		[Fact]
		public void EvaluationNoticeAppearsOnCreationAndTheControlWorksAfterIt()
		{
			Ui.Run(() =>
			{
				var form = Ui.Show(new Form());
				var button = new FreeShapeButton { NormalImage = Ui.Image(40, 20, Color.Red), FitRegionToStateImage = true };
				Assert.Empty(Ui.Messages);
				// Added to a form already on screen, the button is painted while its notice is up.
				form.Controls.Add(button);
				Assert.Equal(new[] { "Thanks for your evaluation of our FreeShapeButton.NET !" }, Ui.Messages);
				Ui.SameColor(Color.Red, Ui.Paint(button).GetPixel(5, 5));
			});
		}
	}
}
