/*
 * Shows a fixed-size shaped window holding eleven image-backed FreeShapeButton controls, which the
 * user drags with the left mouse button. MouseDown records the cursor's screen position and the
 * form's top-left corner, and sets mouse_Down. While that flag is set, MouseMove shifts the form
 * by the cursor's offset from the recorded point. MouseUp clears the flag. A right click toggles
 * FitRegionToStateImage, and a double click closes the form.
 */
using Borland.Delphi;
using Borland.Delphi.System;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Resources;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Dalvafen.FreeShapeButton;
namespace Sample6
{
  public class TWinForm1 : FreeShapeForm
  {
    private IContainer components;
    private FreeShapeButton freeShapeButtonUp;
    private FreeShapeButton freeShapeButtonLeft;
    private FreeShapeButton freeShapeButtonRight;
    private FreeShapeButton freeShapeButtonDown;
    private FreeShapeButton freeShapeButtonCenter;
    private FreeShapeButton freeShapeButtonTriangle;
    private FreeShapeButton freeShapeButtonSquare;
    private FreeShapeButton FreeShapeButtonCircle;
    private FreeShapeButton freeShapeButtonCross;
    private FreeShapeButton freeShapeButtonSelect;
    private FreeShapeButton freeShapeButtonStart;
    private ToolTip ToolTip;
    internal bool mouse_Down;
    internal Point mousePoint;
    internal Point location;

    /// <summary>
    /// Each button's bitmaps are fetched from the form's resources by
    /// "&lt;name&gt;.&lt;property&gt;" keys, and the form's own image uses "$this.NormalImage". A
    /// resource that is missing or not a Bitmap becomes null through the as cast.
    /// </summary>
    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      ResourceManager resourceManager = new ResourceManager(typeof (TWinForm1));
      this.freeShapeButtonUp = new FreeShapeButton();
      this.freeShapeButtonLeft = new FreeShapeButton();
      this.freeShapeButtonRight = new FreeShapeButton();
      this.freeShapeButtonDown = new FreeShapeButton();
      this.freeShapeButtonCenter = new FreeShapeButton();
      this.freeShapeButtonTriangle = new FreeShapeButton();
      this.freeShapeButtonSquare = new FreeShapeButton();
      this.FreeShapeButtonCircle = new FreeShapeButton();
      this.freeShapeButtonCross = new FreeShapeButton();
      this.freeShapeButtonSelect = new FreeShapeButton();
      this.freeShapeButtonStart = new FreeShapeButton();
      this.ToolTip = new ToolTip(this.components);
      this.SuspendLayout();
      this.freeShapeButtonUp.ActiveImage = resourceManager.GetObject("freeShapeButtonUp.ActiveImage") as Bitmap;
      this.freeShapeButtonUp.Cursor = Cursors.Hand;
      this.freeShapeButtonUp.FitRegionToStateImage = true;
      this.freeShapeButtonUp.Location = new Point(72, 40);
      this.freeShapeButtonUp.Name = "freeShapeButtonUp";
      this.freeShapeButtonUp.NormalImage = resourceManager.GetObject("freeShapeButtonUp.NormalImage") as Bitmap;
      this.freeShapeButtonUp.Size = new Size(47, 49);
      this.freeShapeButtonUp.TabIndex = 0;
      this.freeShapeButtonUp.ZyxCode = 494872302;
      this.freeShapeButtonUp.ZyxData = 632452275816718750L;
      this.freeShapeButtonLeft.ActiveImage = resourceManager.GetObject("freeShapeButtonLeft.ActiveImage") as Bitmap;
      this.freeShapeButtonLeft.Cursor = Cursors.Hand;
      this.freeShapeButtonLeft.FitRegionToStateImage = true;
      this.freeShapeButtonLeft.Location = new Point(32, 80);
      this.freeShapeButtonLeft.Name = "freeShapeButtonLeft";
      this.freeShapeButtonLeft.NormalImage = resourceManager.GetObject("freeShapeButtonLeft.NormalImage") as Bitmap;
      this.freeShapeButtonLeft.Size = new Size(44, 53);
      this.freeShapeButtonLeft.TabIndex = 1;
      this.freeShapeButtonLeft.ZyxCode = 1822335962;
      this.freeShapeButtonLeft.ZyxData = 632452275816406250L;
      this.freeShapeButtonRight.ActiveImage = resourceManager.GetObject("freeShapeButtonRight.ActiveImage") as Bitmap;
      this.freeShapeButtonRight.Cursor = Cursors.Hand;
      this.freeShapeButtonRight.FitRegionToStateImage = true;
      this.freeShapeButtonRight.Location = new Point(112, 80);
      this.freeShapeButtonRight.Name = "freeShapeButtonRight";
      this.freeShapeButtonRight.NormalImage = resourceManager.GetObject("freeShapeButtonRight.NormalImage") as Bitmap;
      this.freeShapeButtonRight.Size = new Size(48, 53);
      this.freeShapeButtonRight.TabIndex = 2;
      this.freeShapeButtonRight.ZyxCode = 951993444;
      this.freeShapeButtonRight.ZyxData = 632452275816250000L;
      this.freeShapeButtonDown.ActiveImage = resourceManager.GetObject("freeShapeButtonDown.ActiveImage") as Bitmap;
      this.freeShapeButtonDown.Cursor = Cursors.Hand;
      this.freeShapeButtonDown.FitRegionToStateImage = true;
      this.freeShapeButtonDown.Location = new Point(72, 128);
      this.freeShapeButtonDown.Name = "freeShapeButtonDown";
      this.freeShapeButtonDown.NormalImage = resourceManager.GetObject("freeShapeButtonDown.NormalImage") as Bitmap;
      this.freeShapeButtonDown.Size = new Size(47, 46);
      this.freeShapeButtonDown.TabIndex = 3;
      this.freeShapeButtonDown.ZyxCode = 2232540;
      this.freeShapeButtonDown.ZyxData = 632452275816093750L;
      this.freeShapeButtonCenter.ActiveImage = resourceManager.GetObject("freeShapeButtonCenter.ActiveImage") as Bitmap;
      this.freeShapeButtonCenter.Cursor = Cursors.Hand;
      this.freeShapeButtonCenter.FitRegionToStateImage = true;
      this.freeShapeButtonCenter.Location = new Point(72, 88);
      this.freeShapeButtonCenter.Name = "freeShapeButtonCenter";
      this.freeShapeButtonCenter.NormalImage = resourceManager.GetObject("freeShapeButtonCenter.NormalImage") as Bitmap;
      this.freeShapeButtonCenter.Size = new Size(42, 39);
      this.freeShapeButtonCenter.TabIndex = 4;
      this.freeShapeButtonCenter.ZyxCode = 15925448;
      this.freeShapeButtonCenter.ZyxData = 632452275815937500L;
      this.freeShapeButtonTriangle.ActiveImage = resourceManager.GetObject("freeShapeButtonTriangle.ActiveImage") as Bitmap;
      this.freeShapeButtonTriangle.Cursor = Cursors.Hand;
      this.freeShapeButtonTriangle.FitRegionToStateImage = true;
      this.freeShapeButtonTriangle.Location = new Point(320, 48);
      this.freeShapeButtonTriangle.Name = "freeShapeButtonTriangle";
      this.freeShapeButtonTriangle.NormalImage = resourceManager.GetObject("freeShapeButtonTriangle.NormalImage") as Bitmap;
      this.freeShapeButtonTriangle.Size = new Size(47, 39);
      this.freeShapeButtonTriangle.TabIndex = 5;
      this.freeShapeButtonTriangle.ZyxCode = 115325788;
      this.freeShapeButtonTriangle.ZyxData = 632452275815781250L;
      this.freeShapeButtonSquare.ActiveImage = resourceManager.GetObject("freeShapeButtonSquare.ActiveImage") as Bitmap;
      this.freeShapeButtonSquare.Cursor = Cursors.Hand;
      this.freeShapeButtonSquare.FitRegionToStateImage = true;
      this.freeShapeButtonSquare.Location = new Point(280, 88);
      this.freeShapeButtonSquare.Name = "freeShapeButtonSquare";
      this.freeShapeButtonSquare.NormalImage = resourceManager.GetObject("freeShapeButtonSquare.NormalImage") as Bitmap;
      this.freeShapeButtonSquare.Size = new Size(42, 42);
      this.freeShapeButtonSquare.TabIndex = 6;
      this.freeShapeButtonSquare.ZyxCode = 19199860;
      this.freeShapeButtonSquare.ZyxData = 632452275815625000L;
      this.FreeShapeButtonCircle.ActiveImage = resourceManager.GetObject("FreeShapeButtonCircle.ActiveImage") as Bitmap;
      this.FreeShapeButtonCircle.Cursor = Cursors.Hand;
      this.FreeShapeButtonCircle.FitRegionToStateImage = true;
      this.FreeShapeButtonCircle.Location = new Point(368, 88);
      this.FreeShapeButtonCircle.Name = "FreeShapeButtonCircle";
      this.FreeShapeButtonCircle.NormalImage = resourceManager.GetObject("FreeShapeButtonCircle.NormalImage") as Bitmap;
      this.FreeShapeButtonCircle.Size = new Size(37, 42);
      this.FreeShapeButtonCircle.TabIndex = 7;
      this.FreeShapeButtonCircle.ZyxCode = 166626530;
      this.FreeShapeButtonCircle.ZyxData = 632452275815468750L;
      this.freeShapeButtonCross.ActiveImage = resourceManager.GetObject("freeShapeButtonCross.ActiveImage") as Bitmap;
      this.freeShapeButtonCross.Cursor = Cursors.Hand;
      this.freeShapeButtonCross.FitRegionToStateImage = true;
      this.freeShapeButtonCross.Location = new Point(328, 128);
      this.freeShapeButtonCross.Name = "freeShapeButtonCross";
      this.freeShapeButtonCross.NormalImage = resourceManager.GetObject("freeShapeButtonCross.NormalImage") as Bitmap;
      this.freeShapeButtonCross.Size = new Size(37, 44);
      this.freeShapeButtonCross.TabIndex = 8;
      this.freeShapeButtonCross.ZyxCode = 534765154;
      this.freeShapeButtonCross.ZyxData = 632452275815312500L;
      this.freeShapeButtonSelect.ActiveImage = resourceManager.GetObject("freeShapeButtonSelect.ActiveImage") as Bitmap;
      this.freeShapeButtonSelect.Cursor = Cursors.Hand;
      this.freeShapeButtonSelect.FitRegionToStateImage = true;
      this.freeShapeButtonSelect.Location = new Point(168, 152);
      this.freeShapeButtonSelect.Name = "freeShapeButtonSelect";
      this.freeShapeButtonSelect.NormalImage = resourceManager.GetObject("freeShapeButtonSelect.NormalImage") as Bitmap;
      this.freeShapeButtonSelect.Size = new Size(50, 24);
      this.freeShapeButtonSelect.TabIndex = 9;
      this.freeShapeButtonSelect.ZyxCode = 215829385;
      this.freeShapeButtonSelect.ZyxData = 632452275815312500L;
      this.freeShapeButtonStart.ActiveImage = resourceManager.GetObject("freeShapeButtonStart.ActiveImage") as Bitmap;
      this.freeShapeButtonStart.Cursor = Cursors.Hand;
      this.freeShapeButtonStart.FitRegionToStateImage = true;
      this.freeShapeButtonStart.Location = new Point(224, 152);
      this.freeShapeButtonStart.Name = "freeShapeButtonStart";
      this.freeShapeButtonStart.NormalImage = resourceManager.GetObject("freeShapeButtonStart.NormalImage") as Bitmap;
      this.freeShapeButtonStart.Size = new Size(45, 24);
      this.freeShapeButtonStart.TabIndex = 10;
      this.freeShapeButtonStart.ZyxCode = 68924764;
      this.freeShapeButtonStart.ZyxData = 632452275815156250L;
      this.AutoScaleBaseSize = new Size(5, 12);
      this.ClientSize = new Size(443, 196);
      this.Controls.Add(this.freeShapeButtonStart);
      this.Controls.Add(this.freeShapeButtonSelect);
      this.Controls.Add(this.freeShapeButtonCross);
      this.Controls.Add(this.FreeShapeButtonCircle);
      this.Controls.Add(this.freeShapeButtonSquare);
      this.Controls.Add(this.freeShapeButtonTriangle);
      this.Controls.Add(this.freeShapeButtonCenter);
      this.Controls.Add(this.freeShapeButtonDown);
      this.Controls.Add(this.freeShapeButtonRight);
      this.Controls.Add(this.freeShapeButtonLeft);
      this.Controls.Add(this.freeShapeButtonUp);
      this.FitRegionToStateImage = true;
      this.FormBorderStyle = FormBorderStyle.FixedSingle;
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.Name = nameof (TWinForm1);
      this.NormalImage = resourceManager.GetObject("$this.NormalImage") as Bitmap;
      this.Text = "FreeShapeButton Sample6";
      this.ToolTip.SetToolTip(this, "ダブルクリックで終了／右クリックでタイトル表示");
      this.ZyxCode = 187572663;
      this.ZyxData = 632452277935156250L;
      this.MouseDown += new MouseEventHandler(this.TWinForm1_MouseDown);
      this.DoubleClick += new EventHandler(this.TWinForm1_DoubleClick);
      this.MouseUp += new MouseEventHandler(this.TWinForm1_MouseUp);
      this.MouseMove += new MouseEventHandler(this.TWinForm1_MouseMove);
      this.ResumeLayout(false);
    }

    private void TWinForm1_DoubleClick(object sender, EventArgs e) => this.Close();

    private void TWinForm1_MouseUp(object sender, MouseEventArgs e)
    {
      // Only a left-button release ends the drag. Other buttons leave mouse_Down unchanged.
      if (e.Button != MouseButtons.Left)
        return;
      this.mouse_Down = false;
    }

    private void TWinForm1_MouseMove(object sender, MouseEventArgs e)
    {
      if (!this.mouse_Down)
        return;
      Point screen = this.PointToScreen(new Point(e.X, e.Y));
      // Example: pressed at screen (300,200) with the form at (100,50). With the cursor now at
      // (310,195), the form moves to (110,45).
      this.SetDesktopLocation(this.location.X + (screen.X - this.mousePoint.X), this.location.Y + (screen.Y - this.mousePoint.Y));
    }

    private void TWinForm1_MouseDown(object sender, MouseEventArgs e)
    {
      if (e.Button == MouseButtons.Left)
      {
        this.mouse_Down = true;
        this.mousePoint.X = e.X;
        this.mousePoint.Y = e.Y;
        // The press point is stored in screen coordinates because client coordinates shift as the
        // form moves under the cursor.
        this.mousePoint = this.PointToScreen(this.mousePoint);
        this.location.X = this.Left;
        this.location.Y = this.Top;
      }
      else
      {
        // Middle and other buttons do nothing.
        if (e.Button != MouseButtons.Right)
          return;
        this.FitRegionToStateImage = !this.FitRegionToStateImage;
      }
    }

    protected override void Dispose(bool Disposing)
    {
      // The container, which owns the ToolTip, is disposed only on explicit disposal, not from a
      // finalizer.
      if (Disposing && this.components != null)
        this.components.Dispose();
      base.Dispose(Disposing);
    }

    public TWinForm1()
    {
      this.InitializeComponent();
      // The drag state is reset after InitializeComponent has wired the mouse handlers.
      this.mouse_Down = false;
      this.mousePoint = new Point(0, 0);
      this.location = new Point(0, 0);
    }

    static TWinForm1() => RuntimeHelpers.RunClassConstructor(typeof (Unit).TypeHandle);

    /// <summary>
    /// Class reference for TWinForm1. Its static constructor creates the single shared Instance and
    /// forces TWinForm1's static initialisation. Create returns a new form on every call.
    /// </summary>
    [ComVisible(false)]
    [CLSCompliant(false)]
    public class MetaClass : Borland.Delphi.System.a
    {
      public static TWinForm1.MetaClass Instance;

      public MetaClass() => this.FInstanceTypeHandle = typeof (TWinForm1).TypeHandle;

      static MetaClass()
      {
        TWinForm1.MetaClass.Instance = new TWinForm1.MetaClass();
        RuntimeHelpers.RunClassConstructor(typeof (TWinForm1).TypeHandle);
      }

      public virtual object Create() => new TWinForm1();
    }
  }
}
