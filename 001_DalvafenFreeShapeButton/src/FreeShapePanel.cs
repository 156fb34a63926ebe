/*
 * A Panel that switches its bitmap, font, foreground and background color to match its State, and
 * can shape its Region to the current bitmap. Mouse and size handlers only record input (left
 * button, hover, pointer position) or rebuild cached regions, then invalidate. OnPaint is where
 * State is recomputed through Common.GetState and StateChanged is raised. OnPaint then pushes the
 * state's font and colors through the overridden Font, ForeColor and BackColor, using the
 * SetByMyself flags so those writes do not replace the remembered normal values. The per-state
 * arrays are shared by the property setters, SetRegions and OnPaint.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
namespace Dalvafen.FreeShapeButton {
  [ToolboxBitmap(typeof(FreeShapePanel), "FreeShapePanel.ico")]
  [LicenseProvider(typeof(LicenseProvider))]
  public class FreeShapePanel : Panel {
    private Container components;
    /// <summary>
    /// Written by SetValue in design mode and passed to Common.VerifyValue when the control is
    /// created.
    /// </summary>
    private int zyxCode = 0;
    private long zyxData = 0;
    /// <summary>
    /// Last pointer position in client coordinates; starts at (0,0) and feeds both the hover test
    /// in OnMouseMove and Common.GetState.
    /// </summary>
    private Point mousePoint = new Point(0, 0);
    /// <summary>
    /// Per-state arrays sized by State.Count and indexed by (int)State.
    /// </summary>
    private Bitmap[] bmps = new Bitmap[(int)State.Count];
    /// <summary>
    /// Filled from bmps by Common.SetRegions and read when FitRegionToStateImage is on or a frame
    /// changes.
    /// </summary>
    private Region[] rgns = new Region[(int)State.Count];
    private Font[] fonts = new Font[(int)State.Count];
    private Color[] foreColors = new Color[(int)State.Count];
    private Color[] backColors = new Color[(int)State.Count];
    /// <summary>
    /// True only between a left-button press and its release.
    /// </summary>
    private bool mouseDown = false;
    private bool mouseHover = false;
    private Bitmap currentBmp = null;
    /// <summary>
    /// Set by OnPaint just before it assigns a state-driven value, so the matching property
    /// override skips updating the normal value; the override clears the flag again on every
    /// assignment.
    /// </summary>
    private bool fontSetByMyself = false;
    private bool foreColorSetByMyself = false;
    private bool backColorSetByMyself = false;
    /// <summary>
    /// Values the user or designer last set, handed to Common.GetFont and Common.GetColor together
    /// with the per-state arrays.
    /// </summary>
    private Font normalFont = null;
    private Color normalForeColor = Color.Empty;
    private Color normalBackColor = Color.Empty;
    public FreeShapePanel() {
      InitializeComponent();
      // UserPaint makes the control draw itself, and double buffering with all painting in
      // WM_PAINT avoids flicker when the state image changes.
      SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint
        | ControlStyles.DoubleBuffer, true);
    }
    protected override void Dispose(bool disposing) {
      if (disposing) {
        if (components != null) {
          components.Dispose();
        }
        // Detaches OnFrameChanged from the bitmap currently being animated so the animator stops
        // calling back into a disposed control.
        ImageAnimator.StopAnimate(currentBmp, new EventHandler(OnFrameChanged));
      }
      base.Dispose(disposing);
    }
    private void InitializeComponent() {
      components = new Container();
    }
    /// <summary>
    /// Hidden from the property grid; with DefaultValue 0 the designer writes it into the form's
    /// code only when SetValue stored a non-zero result, so that value is in place by the time
    /// OnCreateControl passes it on at run time.
    /// </summary>
    [Browsable(false)]
    [DefaultValue(0)]
    public int ZyxCode {
      get { return zyxCode; }
      set { zyxCode = value; }
    }
    [Browsable(false)]
    [DefaultValue(0L)]
    public long ZyxData {
      get { return zyxData; }
      set { zyxData = value; }
    }
    private void SetValue() {
      // Acts only in design mode; at run time the serialized ZyxCode and ZyxData are left as they
      // were.
      if (DesignMode) {
        long v = DateTime.Now.Ticks;
        int c = Common.GetValue(this, v);
        // When Common.GetValue returns 0 both fields go back to their defaults, so the tick count
        // is kept only together with a non-zero code.
        if (c == 0) {
          ZyxCode = 0;
          ZyxData = 0;
        } else {
          ZyxCode = c;
          ZyxData = v;
        }
      }
    }
    /// <summary>
    /// Called by ImageAnimator when a new frame is due; it repaints only the current state's region
    /// when Common.GetRegion yields one, otherwise the whole control, and the next paint advances
    /// the frame.
    /// </summary>
    private void OnFrameChanged(object o, EventArgs e) {
      Region r = Common.GetRegion(rgns, State, Region);
      if (r == null) {
        Invalidate();
      } else {
        Invalidate(r);
      }
    }
    private void SetRegions() {
      // Does nothing before creation; OnCreateControl calls this again so images assigned earlier
      // still get their regions.
      if (Created) {
        Common.SetRegions(ClientRectangle, rgns, bmps);
      }
    }
    private State state = State.Normal;
    [Category("Action")]
    [Description("現在の状態を取得します。")]
    [DefaultValue(State.Normal)]
    public State State {
      get { return state; }
    }
    /// <summary>
    /// Compares against the previous value so StateChanged fires only on a real change; since this
    /// runs from OnPaint, the event arrives during a repaint that follows an Invalidate.
    /// </summary>
    private void SetState() {
      State oldState = state;
      state = Common.GetState(Enabled, false, mouseDown, Region, ClientRectangle,
          mousePoint, Focused, false, mouseHover);
      if (state != oldState) {
        OnStateChanged(new StateChangedEventArgs(State));
      }
    }
    public event StateChangedEventHandler StateChanged;
    protected virtual void OnStateChanged(StateChangedEventArgs se) {
      if (StateChanged != null) {
        StateChanged(this, se);
      }
    }
    bool fitRegionToStateImage = false;
    [Category("Appearance")]
    [Description("リージョンを状態イメージに合わせるかどうかを示します。")]
    [DefaultValue(false)]
    public bool FitRegionToStateImage {
      get { return fitRegionToStateImage; }
      set {
        fitRegionToStateImage = value;
        Invalidate();
      }
    }
    DrawStateImage drawStateImage = DrawStateImage.Always;
    [Category("Appearance")]
    [Description("状態イメージを描画する状態を示します。")]
    [DefaultValue(DrawStateImage.Always)]
    public DrawStateImage DrawStateImage {
      get { return drawStateImage; }
      set {
        drawStateImage = value;
        Invalidate();
      }
    }
    [Category("Appearance")]
    [Description("サイズを状態イメージに合わせます。")]
    [DefaultValue(false)]
    public bool FitSizeToStateImage {
      get { return false; }
      set {
        if (value && Created) {
          Size = Common.MaxSize(new Size(8, 8), bmps);
        }
      }
    }
    [Category("Appearance")]
    [Description("通常時に表示されるイメージです。")]
    [DefaultValue(null)]
    public Bitmap NormalImage {
      get { return bmps[(int)State.Normal]; }
      set {
        // Regions are rebuilt from every bitmap, not just this one, then the control repaints.
        bmps[(int)State.Normal] = value;
        SetRegions();
        Invalidate();
      }
    }
    [Category("Appearance")]
    [Description("マウス通過時に表示されるイメージです。")]
    [DefaultValue(null)]
    public Bitmap HoverImage {
      get { return bmps[(int)State.Hover]; }
      set {
        bmps[(int)State.Hover] = value;
        SetRegions();
        Invalidate();
      }
    }
    [Category("Appearance")]
    [Description("アクティブ時に表示されるイメージです。")]
    [DefaultValue(null)]
    public Bitmap ActiveImage {
      get { return bmps[(int)State.Active]; }
      set {
        bmps[(int)State.Active] = value;
        SetRegions();
        Invalidate();
      }
    }
    [Category("Appearance")]
    [Description("無効時に表示されるイメージです。")]
    [DefaultValue(null)]
    public Bitmap DisabledImage {
      get { return bmps[(int)State.Disabled]; }
      set {
        bmps[(int)State.Disabled] = value;
        SetRegions();
        Invalidate();
      }
    }
    [Category("Appearance")]
    [Description("マウス通過時に表示されるフォントです。")]
    [DefaultValue(null)]
    public Font HoverFont {
      get { return fonts[(int)State.Hover]; }
      set {
        fonts[(int)State.Hover] = value;
        Invalidate();
      }
    }
    [Category("Appearance")]
    [Description("アクティブ時に表示されるフォントです。")]
    [DefaultValue(null)]
    public Font ActiveFont {
      get { return fonts[(int)State.Active]; }
      set {
        fonts[(int)State.Active] = value;
        Invalidate();
      }
    }
    [Category("Appearance")]
    [Description("無効時に表示されるフォントです。")]
    [DefaultValue(null)]
    public Font DisabledFont {
      get { return fonts[(int)State.Disabled]; }
      set {
        fonts[(int)State.Disabled] = value;
        Invalidate();
      }
    }
    /// <summary>
    /// An outside assignment is remembered in normalFont; the one made by OnPaint with
    /// fontSetByMyself set is not, so state fonts never become the normal font.
    /// </summary>
    public override Font Font {
      get { return base.Font; }
      set {
        if (!fontSetByMyself) {
          normalFont = value;
        }
        fontSetByMyself = false;
        base.Font = value;
      }
    }
    [Category("Appearance")]
    [Description("マウス通過時に表示される前景色です。")]
    public Color HoverForeColor {
      get { return foreColors[(int)State.Hover]; }
      set { foreColors[(int)State.Hover] = value; Invalidate(); }
    }
    /// <summary>
    /// Designer convention: the color is persisted only when not Color.Empty, and Reset returns it
    /// to Empty.
    /// </summary>
    public bool ShouldSerializeHoverForeColor() {
      return foreColors[(int)State.Hover] != Color.Empty;
    }
    public void ResetHoverForeColor() {
      foreColors[(int)State.Hover] = Color.Empty;
    }
    [Category("Appearance")]
    [Description("アクティブ時に表示される前景色です。")]
    public Color ActiveForeColor {
      get { return foreColors[(int)State.Active]; }
      set { foreColors[(int)State.Active] = value; Invalidate(); }
    }
    public bool ShouldSerializeActiveForeColor() {
      return foreColors[(int)State.Active] != Color.Empty;
    }
    public void ResetActiveForeColor() {
      foreColors[(int)State.Active] = Color.Empty;
    }
    public override Color ForeColor {
      get { return base.ForeColor; }
      set {
        if (!foreColorSetByMyself) {
          normalForeColor = value;
        }
        foreColorSetByMyself = false;
        base.ForeColor = value;
      }
    }
    [Category("Appearance")]
    [Description("マウス通過時に表示される背景色です。")]
    public Color HoverBackColor {
      get { return backColors[(int)State.Hover]; }
      set { backColors[(int)State.Hover] = value; Invalidate(); }
    }
    public bool ShouldSerializeHoverBackColor() {
      return backColors[(int)State.Hover] != Color.Empty;
    }
    public void ResetHoverBackColor() {
      backColors[(int)State.Hover] = Color.Empty;
    }
    [Category("Appearance")]
    [Description("アクティブ時に表示される背景色です。")]
    public Color ActiveBackColor {
      get { return backColors[(int)State.Active]; }
      set { backColors[(int)State.Active] = value; Invalidate(); }
    }
    public bool ShouldSerializeActiveBackColor() {
      return backColors[(int)State.Active] != Color.Empty;
    }
    public void ResetActiveBackColor() {
      backColors[(int)State.Active] = Color.Empty;
    }
    public override Color BackColor {
      get { return base.BackColor; }
      set {
        if (!backColorSetByMyself) {
          normalBackColor = value;
        }
        backColorSetByMyself = false;
        base.BackColor = value;
      }
    }
    /// <summary>
    /// SetValue runs before VerifyValue so fresh design-time values are the ones passed on; the
    /// normal values are re-captured here from the current properties.
    /// </summary>
    protected override void OnCreateControl() {
      SetValue();
      normalFont = Font;
      normalForeColor = ForeColor;
      normalBackColor = BackColor;
      SetRegions();
      Common.VerifyValue(this, ZyxCode, ZyxData, DesignMode);
      base.OnCreateControl();
    }
    /// <summary>
    /// Regions are computed against ClientRectangle, so they must be rebuilt after a resize.
    /// </summary>
    protected override void OnSizeChanged(EventArgs e) {
      SetValue();
      SetRegions();
      base.OnSizeChanged(e);
    }
    protected override void OnMouseDown(MouseEventArgs me) {
      if (Created) {
        // Only the left button counts; the repaint lets OnPaint recompute State with the new flag.
        if (me.Button == MouseButtons.Left) {
          mouseDown = true;
          Invalidate();
        }
      }
      base.OnMouseDown(me);
    }
    protected override void OnMouseUp(MouseEventArgs me) {
      if (Created) {
        if (me.Button == MouseButtons.Left) {
          mouseDown = false;
          Invalidate();
        }
      }
      base.OnMouseUp(me);
    }
    protected override void OnMouseMove(MouseEventArgs me) {
      if (Created) {
        // Repaints only when the pointer crosses the boundary of the client rectangle or the
        // fitted Region, so moves that stay inside or outside cost nothing.
        if (!FitRegionToStateImage) {
          bool wasMouseOver = this.ClientRectangle.Contains(mousePoint);
          mousePoint.X = me.X;
          mousePoint.Y = me.Y;
          if (wasMouseOver != this.ClientRectangle.Contains(mousePoint)) {
            Invalidate();
          }
        } else if (Region != null) {
          bool wasMouseOver = this.Region.IsVisible(mousePoint);
          mousePoint.X = me.X;
          mousePoint.Y = me.Y;
          if (wasMouseOver != this.Region.IsVisible(mousePoint)) {
            Invalidate();
          }
        }
      }
      base.OnMouseMove(me);
    }
    protected override void OnMouseEnter(EventArgs e) {
      if (Created) {
        mouseHover = true;
        Invalidate();
      }
      base.OnMouseEnter(e);
    }
    protected override void OnMouseLeave(EventArgs e) {
      if (Created) {
        mouseHover = false;
        Invalidate();
      }
      base.OnMouseLeave(e);
    }
    protected override void OnPaint(PaintEventArgs pe) {
      // State is recomputed even before creation, so StateChanged can fire on the first paint.
      SetState();
      if (!Created) {
        base.OnPaint(pe);
        return;
      }
      Font font = Common.GetFont(fonts, State, Font, normalFont);
      // Assigning only on a difference avoids re-setting the property on every paint.
      if (font != Font) {
        fontSetByMyself = true;
        Font = font;
      }
      Color color = Common.GetColor(foreColors, State, ForeColor, normalForeColor);
      if (color != ForeColor) {
        foreColorSetByMyself = true;
        ForeColor = color;
      }
      color = Common.GetColor(backColors, State, BackColor, normalBackColor);
      if (color != BackColor) {
        backColorSetByMyself = true;
        BackColor = color;
      }
      base.OnPaint(pe);
      // Without a NormalImage the base panel painting is all that is drawn.
      if (NormalImage == null) {
        return;
      }
      Bitmap bmp = Common.GetBitmap(bmps, State, currentBmp);
      // Only one bitmap is subscribed to the animator at a time; the old one is unsubscribed
      // before the new state's bitmap is animated, and only if it has several frames.
      if (bmp != currentBmp) {
        ImageAnimator.StopAnimate(currentBmp, new EventHandler(OnFrameChanged));
        currentBmp = bmp;
        if (ImageAnimator.CanAnimate(currentBmp)) {
          ImageAnimator.Animate(currentBmp, new EventHandler(OnFrameChanged));
        }
      }
      // Advances the frames of every animated image whose frame time has passed, so currentBmp
      // shows the frame that triggered OnFrameChanged.
      ImageAnimator.UpdateFrames();
      // The region is cloned so the control never shares the cached Region object kept in rgns.
      // It is assigned only when the shape differs, since a new Region redraws the control.
      if (FitRegionToStateImage) {
        Region rgn = Common.GetRegion(rgns, State, Region);
        if (Region == null || !rgn.Equals(Region, pe.Graphics)) {
          Region = rgn.Clone();
        }
      } else if (Region != null) {
        Region = null;
      }
      // Overpaints the whole client area with the state's BackColor, then tiles BackgroundImage
      // over it, before the state image goes on top.
      using (SolidBrush brush = new SolidBrush(BackColor)) {
        pe.Graphics.FillRectangle(brush, this.ClientRectangle);
      }
      if (BackgroundImage != null) {
        using (TextureBrush brush = new TextureBrush(BackgroundImage)) {
          pe.Graphics.FillRectangle(brush, this.ClientRectangle);
        }
      }
      // Shifts the flag set right by the state's index and tests the lowest bit; for Active (2)
      // with Active set (0x04), 4 >> 2 = 1, so the image is drawn, and Always (0x3f) covers all
      // six states.
      if (((int)DrawStateImage >> (int)State & 1) != 0) {
        // A disabled control with no DisabledImage shows the Normal image greyed out against
        // BackColor.
        if (!Enabled && bmps[(int)State.Disabled] == null) {
          ControlPaint.DrawImageDisabled(pe.Graphics, bmps[(int)State.Normal],
              0, 0, BackColor);
        } else {
          // Drawn at the top-left corner at the bitmap's own pixel size, not stretched to the
          // control.
          pe.Graphics.DrawImage(currentBmp, 0, 0, currentBmp.Width,
              currentBmp.Height);
        }
      }
    }
  }
}
