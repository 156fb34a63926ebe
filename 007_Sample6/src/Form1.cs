/*
 * Shows a window drawn from a background bitmap, holding eleven image buttons laid out like a
 * gamepad. A left press starts a drag, mouse moves carry the window, and a left release ends the
 * drag; the three handlers share mouseDown, mousePoint and location. A right click toggles
 * FitRegionToStateImage, and a double-click closes the window.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using Dalvafen.FreeShapeButton;
namespace Sample6
{
	public class Form1 : FreeShapeForm
	{
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// True only between a left press and its release, so mouse moves drag the window only
		/// while the button is held.
		/// </summary>
		private bool mouseDown = false;
		private Point mousePoint = new Point(0, 0);
		private Point location = new Point(0, 0);
		private FreeShapeButton freeShapeButtonCross;
		private FreeShapeButton freeShapeButtonCircle;
		private FreeShapeButton freeShapeButtonSquare;
		private FreeShapeButton freeShapeButtonTriangle;
		private FreeShapeButton freeShapeButtonRight;
		private FreeShapeButton freeShapeButtonLeft;
		private FreeShapeButton freeShapeButtonDown;
		private FreeShapeButton freeShapeButtonUp;
		private FreeShapeButton freeShapeButtonCenter;
		private FreeShapeButton freeShapeButtonStart;
		private FreeShapeButton freeShapeButtonSelect;
		private ToolTip toolTip1;

		public Form1()
		{
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// This member is required by the Windows Form Designer.
		/// Do not modify this member's contents with the code editor.
		/// Edit it with InitializeComponent editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
			this.freeShapeButtonCross = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonCircle = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonSquare = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonTriangle = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonRight = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonLeft = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonDown = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonUp = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonCenter = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonStart = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.freeShapeButtonSelect = new Dalvafen.FreeShapeButton.FreeShapeButton();
			this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
			this.SuspendLayout();
			//
			// freeShapeButtonCross
			// 
			this.freeShapeButtonCross.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonCross.ActiveImage")));
			this.freeShapeButtonCross.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonCross.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonCross.FitRegionToStateImage = true;
			this.freeShapeButtonCross.Location = new System.Drawing.Point(328, 126);
			this.freeShapeButtonCross.Name = "freeShapeButtonCross";
			this.freeShapeButtonCross.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonCross.NormalImage")));
			this.freeShapeButtonCross.Size = new System.Drawing.Size(36, 44);
			this.freeShapeButtonCross.TabIndex = 30;
			this.freeShapeButtonCross.UseVisualStyleBackColor = false;
			this.freeShapeButtonCross.ZyxCode = 790468460;
			this.freeShapeButtonCross.ZyxData = ((long)(632707227314900960));
			// 
			// freeShapeButtonCircle
			// 
			this.freeShapeButtonCircle.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonCircle.ActiveImage")));
			this.freeShapeButtonCircle.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonCircle.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonCircle.FitRegionToStateImage = true;
			this.freeShapeButtonCircle.Location = new System.Drawing.Point(368, 86);
			this.freeShapeButtonCircle.Name = "freeShapeButtonCircle";
			this.freeShapeButtonCircle.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonCircle.NormalImage")));
			this.freeShapeButtonCircle.Size = new System.Drawing.Size(37, 42);
			this.freeShapeButtonCircle.TabIndex = 32;
			this.freeShapeButtonCircle.UseVisualStyleBackColor = false;
			this.freeShapeButtonCircle.ZyxCode = 83232986;
			this.freeShapeButtonCircle.ZyxData = ((long)(632707227315001104));
			// 
			// freeShapeButtonSquare
			// 
			this.freeShapeButtonSquare.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonSquare.ActiveImage")));
			this.freeShapeButtonSquare.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonSquare.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonSquare.FitRegionToStateImage = true;
			this.freeShapeButtonSquare.Location = new System.Drawing.Point(280, 86);
			this.freeShapeButtonSquare.Name = "freeShapeButtonSquare";
			this.freeShapeButtonSquare.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonSquare.NormalImage")));
			this.freeShapeButtonSquare.Size = new System.Drawing.Size(42, 42);
			this.freeShapeButtonSquare.TabIndex = 31;
			this.freeShapeButtonSquare.UseVisualStyleBackColor = false;
			this.freeShapeButtonSquare.ZyxCode = 322389424;
			this.freeShapeButtonSquare.ZyxData = ((long)(632707227315001104));
			// 
			// freeShapeButtonTriangle
			// 
			this.freeShapeButtonTriangle.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonTriangle.ActiveImage")));
			this.freeShapeButtonTriangle.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonTriangle.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonTriangle.FitRegionToStateImage = true;
			this.freeShapeButtonTriangle.Location = new System.Drawing.Point(320, 46);
			this.freeShapeButtonTriangle.Name = "freeShapeButtonTriangle";
			this.freeShapeButtonTriangle.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonTriangle.NormalImage")));
			this.freeShapeButtonTriangle.Size = new System.Drawing.Size(47, 39);
			this.freeShapeButtonTriangle.TabIndex = 29;
			this.freeShapeButtonTriangle.UseVisualStyleBackColor = false;
			this.freeShapeButtonTriangle.ZyxCode = 644405197;
			this.freeShapeButtonTriangle.ZyxData = ((long)(632707227315101248));
			// 
			// freeShapeButtonRight
			// 
			this.freeShapeButtonRight.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonRight.ActiveImage")));
			this.freeShapeButtonRight.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonRight.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonRight.FitRegionToStateImage = true;
			this.freeShapeButtonRight.Location = new System.Drawing.Point(112, 78);
			this.freeShapeButtonRight.Name = "freeShapeButtonRight";
			this.freeShapeButtonRight.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonRight.NormalImage")));
			this.freeShapeButtonRight.Size = new System.Drawing.Size(48, 53);
			this.freeShapeButtonRight.TabIndex = 28;
			this.freeShapeButtonRight.UseVisualStyleBackColor = false;
			this.freeShapeButtonRight.ZyxCode = 379974006;
			this.freeShapeButtonRight.ZyxData = ((long)(632707227315201392));
			// 
			// freeShapeButtonLeft
			// 
			this.freeShapeButtonLeft.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonLeft.ActiveImage")));
			this.freeShapeButtonLeft.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonLeft.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonLeft.FitRegionToStateImage = true;
			this.freeShapeButtonLeft.Location = new System.Drawing.Point(32, 78);
			this.freeShapeButtonLeft.Name = "freeShapeButtonLeft";
			this.freeShapeButtonLeft.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonLeft.NormalImage")));
			this.freeShapeButtonLeft.Size = new System.Drawing.Size(44, 53);
			this.freeShapeButtonLeft.TabIndex = 27;
			this.freeShapeButtonLeft.UseVisualStyleBackColor = false;
			this.freeShapeButtonLeft.ZyxCode = 92846028;
			this.freeShapeButtonLeft.ZyxData = ((long)(632707227315301536));
			// 
			// freeShapeButtonDown
			// 
			this.freeShapeButtonDown.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonDown.ActiveImage")));
			this.freeShapeButtonDown.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonDown.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonDown.FitRegionToStateImage = true;
			this.freeShapeButtonDown.Location = new System.Drawing.Point(72, 126);
			this.freeShapeButtonDown.Name = "freeShapeButtonDown";
			this.freeShapeButtonDown.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonDown.NormalImage")));
			this.freeShapeButtonDown.Size = new System.Drawing.Size(47, 46);
			this.freeShapeButtonDown.TabIndex = 26;
			this.freeShapeButtonDown.UseVisualStyleBackColor = false;
			this.freeShapeButtonDown.ZyxCode = 2014174800;
			this.freeShapeButtonDown.ZyxData = ((long)(632707227315401680));
			// 
			// freeShapeButtonUp
			// 
			this.freeShapeButtonUp.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonUp.ActiveImage")));
			this.freeShapeButtonUp.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonUp.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonUp.FitRegionToStateImage = true;
			this.freeShapeButtonUp.Location = new System.Drawing.Point(72, 38);
			this.freeShapeButtonUp.Name = "freeShapeButtonUp";
			this.freeShapeButtonUp.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonUp.NormalImage")));
			this.freeShapeButtonUp.Size = new System.Drawing.Size(47, 49);
			this.freeShapeButtonUp.TabIndex = 25;
			this.freeShapeButtonUp.UseVisualStyleBackColor = false;
			this.freeShapeButtonUp.ZyxCode = 42260848;
			this.freeShapeButtonUp.ZyxData = ((long)(632707227315401680));
			// 
			// freeShapeButtonCenter
			// 
			this.freeShapeButtonCenter.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonCenter.ActiveImage")));
			this.freeShapeButtonCenter.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonCenter.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonCenter.FitRegionToStateImage = true;
			this.freeShapeButtonCenter.Location = new System.Drawing.Point(72, 86);
			this.freeShapeButtonCenter.Name = "freeShapeButtonCenter";
			this.freeShapeButtonCenter.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonCenter.NormalImage")));
			this.freeShapeButtonCenter.Size = new System.Drawing.Size(42, 39);
			this.freeShapeButtonCenter.TabIndex = 24;
			this.freeShapeButtonCenter.UseVisualStyleBackColor = false;
			this.freeShapeButtonCenter.ZyxCode = 991883546;
			this.freeShapeButtonCenter.ZyxData = ((long)(632707227315501824));
			// 
			// freeShapeButtonStart
			// 
			this.freeShapeButtonStart.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonStart.ActiveImage")));
			this.freeShapeButtonStart.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonStart.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonStart.FitRegionToStateImage = true;
			this.freeShapeButtonStart.Location = new System.Drawing.Point(224, 150);
			this.freeShapeButtonStart.Name = "freeShapeButtonStart";
			this.freeShapeButtonStart.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonStart.NormalImage")));
			this.freeShapeButtonStart.Size = new System.Drawing.Size(45, 24);
			this.freeShapeButtonStart.TabIndex = 23;
			this.freeShapeButtonStart.UseVisualStyleBackColor = false;
			this.freeShapeButtonStart.ZyxCode = 446112652;
			this.freeShapeButtonStart.ZyxData = ((long)(632707227315601968));
			// 
			// freeShapeButtonSelect
			// 
			this.freeShapeButtonSelect.ActiveImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonSelect.ActiveImage")));
			this.freeShapeButtonSelect.BackColor = System.Drawing.SystemColors.Control;
			this.freeShapeButtonSelect.Cursor = System.Windows.Forms.Cursors.Hand;
			this.freeShapeButtonSelect.FitRegionToStateImage = true;
			this.freeShapeButtonSelect.Location = new System.Drawing.Point(168, 150);
			this.freeShapeButtonSelect.Name = "freeShapeButtonSelect";
			this.freeShapeButtonSelect.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("freeShapeButtonSelect.NormalImage")));
			this.freeShapeButtonSelect.Size = new System.Drawing.Size(50, 24);
			this.freeShapeButtonSelect.TabIndex = 22;
			this.freeShapeButtonSelect.UseVisualStyleBackColor = false;
			this.freeShapeButtonSelect.ZyxCode = 1722535638;
			this.freeShapeButtonSelect.ZyxData = ((long)(632707227315601968));
			// 
			// toolTip1
			// 
			this.toolTip1.ShowAlways = true;
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ClientSize = new System.Drawing.Size(443, 203);
			this.Controls.Add(this.freeShapeButtonCross);
			this.Controls.Add(this.freeShapeButtonCircle);
			this.Controls.Add(this.freeShapeButtonSquare);
			this.Controls.Add(this.freeShapeButtonTriangle);
			this.Controls.Add(this.freeShapeButtonRight);
			this.Controls.Add(this.freeShapeButtonLeft);
			this.Controls.Add(this.freeShapeButtonDown);
			this.Controls.Add(this.freeShapeButtonUp);
			this.Controls.Add(this.freeShapeButtonCenter);
			this.Controls.Add(this.freeShapeButtonStart);
			this.Controls.Add(this.freeShapeButtonSelect);
			this.FitRegionToStateImage = true;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "Form1";
			this.NormalImage = ((System.Drawing.Bitmap)(resources.GetObject("$this.NormalImage")));
			this.Text = "FreeShapeButton Sample6";
			this.ZyxCode = 247587458;
			this.ZyxData = ((long)(632707227575375504));
			this.DoubleClick += new System.EventHandler(this.Form1_DoubleClick);
			this.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseUp);
			this.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseMove);
			this.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseDown);
			this.ResumeLayout(false);

		}
		#endregion

		#region Main
		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main()
		{
			Form1 form = new Form1();
			Application.Run(form);
		}
		#endregion

		private void Form1_DoubleClick(object sender, System.EventArgs e)
		{
			this.Close();
		}

		private void Form1_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if(this.mouseDown)
			{
				Point moveToPoint = this.PointToScreen(new Point(e.X, e.Y));
				// Adds the cursor's screen movement since the press to the form's start position,
				// e.g. start (100,50), press (130,70), now (150,90) gives (120,70).
				this.SetDesktopLocation(this.location.X + moveToPoint.X - this.mousePoint.X,
										this.location.Y + moveToPoint.Y - this.mousePoint.Y);
			}
		}

		private void Form1_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if(e.Button == MouseButtons.Left)
			{
				this.mouseDown = true;
				this.mousePoint.X = e.X;
				this.mousePoint.Y = e.Y;
				// Kept in screen coordinates because client coordinates move with the form during
				// a drag, which would make the offset drift.
				this.mousePoint = this.PointToScreen(this.mousePoint);
				// The window position at the moment of the press, which serves as the base for
				// each later move.
				this.location.X = this.Left;
				this.location.Y = this.Top;
			}
			else if(e.Button == MouseButtons.Right)
			{
				this.FitRegionToStateImage = !this.FitRegionToStateImage;
			}
		}
		private void Form1_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if(e.Button == MouseButtons.Left)
			{
				this.mouseDown = false;
			}
		}
	}
}
