/*
 * Draws a Button from per-state bitmaps, fonts and colors, and can clip the control to the shape
 * of the current state's image. Input handlers only record flags (space key, left mouse button,
 * hover, pointer position) and invalidate. OnPaint then calls SetState to turn those flags into a
 * State, resolves font, colors, bitmap and region for it through Common, and draws background,
 * state image, Image and Text itself. The parallel arrays bmps, rgns, fonts, foreColors and
 * backColors are indexed by State, and rgns is rebuilt from bmps when an image or the size changes
 * after creation. Animated bitmaps repaint through ImageAnimator callbacks.
 */
namespace Dalvafen.FreeShapeButton {
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Drawing.Imaging;
	using System.Runtime.CompilerServices;
	using System.Windows.Forms;

	[ToolboxBitmap(typeof(FreeShapeButton), "FreeShapeButton.ico")]
	[LicenseProvider(typeof(System.ComponentModel.LicenseProvider))]
	public class FreeShapeButton : Button {
		private Container	components = null;
		/// <summary>
		/// Written as a pair by SetValue in design mode and passed to Common.VerifyValue when the
		/// control is created; hidden from the property grid.
		/// </summary>
		private int		zyxCode = 0;
		private long   	zyxData = 0;

		/// <summary>
		/// Last pointer position seen by OnMouseMove, in client coordinates; passed to
		/// Common.GetState and used to detect when the pointer crosses the region or rectangle
		/// boundary.
		/// </summary>
		private Point	mousePoint = new Point(0, 0);
		/// <summary>
		/// Input flags read by SetState; spacePressed and mouseDown are cleared there whenever the
		/// control is not focused.
		/// </summary>
		private bool	spacePressed = false;
		private bool	mouseDown = false;
		private bool	mouseHover = false;
		/// <summary>
		/// Indexed by (int)State and sized by State.Count. rgns, fonts, foreColors
		/// and backColors use the same indexing.
		/// </summary>
		private Bitmap[]	bmps = new Bitmap[(int)State.Count];
		/// <summary>
		/// Bitmap currently registered with ImageAnimator, kept so it can be stopped when the
		/// state's bitmap changes and when the control is disposed.
		/// </summary>
		private Bitmap currentBmp = null;
		private Region[]	rgns = new Region[(int)State.Count];
		/// <summary>
		/// Font and colors chosen for the Normal state, passed to Common as the fallback when
		/// resolving a state's font and colors.
		/// </summary>
		private Font	normalFont = null;
		private Font[]	fonts = new Font[(int)State.Count];
		/// <summary>
		/// Set just before OnPaint assigns a state-specific font, so the Font setter leaves
		/// normalFont alone and clears the flag. Without it, painting in Hover with a HoverFont
		/// would make that font the new normal font.
		/// </summary>
		private bool	fontSetByMyself = false;
		private Color	normalForeColor = Color.Empty;
		private Color[]	foreColors = new Color[(int)State.Count];
		/// <summary>
		/// Same role as fontSetByMyself, for ForeColor.
		/// </summary>
		private bool	foreColorSetByMyself = false;
		private Color	normalBackColor = Color.Empty;
		private Color[]	backColors = new Color[(int)State.Count];
		/// <summary>
		/// Same role as fontSetByMyself, for BackColor.
		/// </summary>
		private bool	backColorSetByMyself = false;
		private StateChangedEventHandler	stateChanged = null;
		private State	state = State.Normal;
		private DrawStateImage	drawStateImage = DrawStateImage.Always;
		private bool	fitRegionToStateImage = false;

		public FreeShapeButton() {
			// コントロール設計に必要です。
			InitializeComponent();
		}

		protected override void Dispose( bool disposing ) {
			// コンポーネント デザイナのサポートに必要です。
			if ( disposing && components != null ) {
				components.Dispose();
			}
			if ( disposing ) {
				// Detaches OnFrameChanged from the animator so frame callbacks stop for this
				// control.
				ImageAnimator.StopAnimate(this.currentBmp, new EventHandler(this.OnFrameChanged));
			}
			base.Dispose(disposing);
		}

		#region 自動生成
		private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
		}
		#endregion

		[DefaultValue(0)]
		[Browsable(false)]
		public int ZyxCode {
			get { return this.zyxCode; }
			set { this.zyxCode = value; }
		}

		[DefaultValue(0L)]
		[Browsable(false)]
		public long ZyxData {
			get { return this.zyxData; }
			set { this.zyxData = value; }
		}

		private void SetValue() {
			// Design time only: stores the tick count with Common.GetValue's result when that
			// result is nonzero, otherwise zeroes both, so the two properties are set together.
			if ( this.DesignMode ) {
				long now = DateTime.Now.Ticks;

				int code = Common.GetValue(this, now);
				if ( code != 0 ) {
					this.ZyxCode = code;
					this.ZyxData = now;
				}
				else {
					this.ZyxCode = 0;
					this.ZyxData = 0;
				}
			}
		}

		private void OnFrameChanged( object o, EventArgs e ) {
			// Repaints only the current state's region when Common.GetRegion yields one, so an
			// animation frame does not redraw the whole control.
			Region rgn = Common.GetRegion(this.rgns, this.State, this.Region);
			if ( rgn != null ) {
				this.Invalidate(rgn);
			}
			else {
				this.Invalidate();
			}
		}

		private void SetRegions() {
			// Before creation no regions are built; OnCreateControl calls this again, so images
			// assigned earlier still get their regions.
			if ( this.Created ) {
				Common.SetRegions(this.ClientRectangle, this.rgns, this.bmps);
			}
		}

		private void SetState() {
			// A press whose focus moved away would otherwise leave the state stuck as pressed.
			if ( false == this.Focused ) {
				this.spacePressed = false;
				this.mouseDown = false;
			}

			State oldState = this.state;
			this.state = Common.GetState(
				this.Enabled, this.spacePressed, this.mouseDown, this.Region,
				this.ClientRectangle, this.mousePoint, this.Focused, this.IsDefault, this.mouseHover
				);

			// StateChanged fires only on an actual transition. Because SetState runs from OnPaint,
			// handlers are called during painting and only after some invalidation.
			if ( this.state != oldState ) {
				this.OnStateChanged(new StateChangedEventArgs(this.State));
			}
		}

		public event StateChangedEventHandler StateChanged {
			// Synchronized accessors lock on the instance while a handler is combined or removed.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { this.stateChanged += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { this.stateChanged -= value; }
		}

		protected virtual void OnStateChanged(StateChangedEventArgs se) {
			if ( stateChanged != null ) {
				stateChanged(this, se);
			}
		}

		[Category("Action")]
		[Description("現在の状態を取得します。")]	
		[DefaultValue(State.Normal)]
		public State State {
			get { return this.state; }
		}

		[Category("Appearance")]
		[Description("状態イメージを描画する状態を示します。")]
		[DefaultValue(DrawStateImage.Always)]
		public DrawStateImage DrawStateImage {
			get {
				return this.drawStateImage;
			}
			set {
				this.drawStateImage = value;
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("リージョンを状態イメージに合わせるかどうかを示します。")]
		[DefaultValue(false)]
		public bool FitRegionToStateImage {
			get {
				return this.fitRegionToStateImage;
			}
			set {
				this.fitRegionToStateImage = value;
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("サイズを状態イメージに合わせます。")]
		[DefaultValue(false)]
		public bool FitSizeToStateImage {
			// The getter returns false, matching DefaultValue, so the designer never writes it.
			// Assigning true acts as a one-shot command that resizes the control through
			// Common.MaxSize over the state bitmaps; before creation it does nothing.
			get { return false; }
			set {
				if ( value && this.Created ) {
					this.Size = Common.MaxSize(new Size(8, 8), this.bmps);
				}
			}
		}

		[Category("Appearance")]
		[Description("通常時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap NormalImage {
			get { return this.bmps[(int)State.Normal]; }
			// Each image setter rebuilds the per-state regions from bmps and repaints; the five
			// image properties below follow the same steps.
			set {
				this.bmps[(int)State.Normal] = value;
				this.SetRegions();
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("マウス通過時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap HoverImage {
			get { return this.bmps[(int)State.Hover]; }
			set {
				this.bmps[(int)State.Hover] = value;
				this.SetRegions();
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("アクティブ時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap ActiveImage {
			get { return this.bmps[(int)State.Active]; }
			set {
				this.bmps[(int)State.Active] = value;
				this.SetRegions();
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("無効時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap DisabledImage {
			get { return this.bmps[(int)State.Disabled]; }
			set {
				this.bmps[(int)State.Disabled] = value;
				this.SetRegions();
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("フォーカス時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap FocusedImage {
			get { return this.bmps[(int)State.Focused]; }
			set {
				this.bmps[(int)State.Focused] = value;
				this.SetRegions();
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("既定ボタン時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap DefaultButtonImage {
			get { return this.bmps[(int)State.DefaultButton]; }
			set {
				this.bmps[(int)State.DefaultButton] = value;
				this.SetRegions();
				this.Invalidate();
			}
		}

		public override Font Font {
			get { return base.Font; }
			set {
				// Separates a user assignment, which becomes normalFont, from OnPaint's temporary
				// state font, which must not.
				if ( this.fontSetByMyself ) {
					this.fontSetByMyself = false;
				}
				else {
					this.normalFont = value;
				}
				base.Font = value;
			}
		}

		[Category("Appearance")]
		[Description("マウス通過時に表示されるフォントです。")]
		[DefaultValue(null)]
		public Font HoverFont {
			get { return this.fonts[(int)State.Hover]; }
			set {
				this.fonts[(int)State.Hover] = value;
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("アクティブ時に表示されるフォントです。")]
		[DefaultValue(null)]
		public Font ActiveFont {
			get { return this.fonts[(int)State.Active]; }
			set {
				this.fonts[(int)State.Active] = value;
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("無効時に表示されるフォントです。")]
		[DefaultValue(null)]
		public Font DisabledFont {
			get { return this.fonts[(int)State.Disabled]; }
			set {
				this.fonts[(int)State.Disabled] = value;
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("フォーカス時に表示されるフォントです。")]
		[DefaultValue(null)]
		public Font FocusedFont {
			get { return this.fonts[(int)State.Focused]; }
			set {
				this.fonts[(int)State.Focused] = value;
				this.Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("既定ボタン時に表示されるフォントです。")]
		[DefaultValue(null)]
		public Font DefaultButtonFont {
			get { return this.fonts[(int)State.DefaultButton]; }
			set {
				this.fonts[(int)State.DefaultButton] = value;
				this.Invalidate();
			}
		}

		public override Color ForeColor {
			get { return base.ForeColor; }
			set {
				if ( this.foreColorSetByMyself ) {
					this.foreColorSetByMyself = false;
				}
				else {
					this.normalForeColor = value;
				}
				base.ForeColor = value;
			}
		}

		[Category("Appearance")]
		[Description("マウス通過時に表示される前景色です。")]
		public Color HoverForeColor {
			get { return this.foreColors[(int)State.Hover]; }
			set {
				this.foreColors[(int)State.Hover] = value;
				this.Invalidate();
			}
		}

		/// <summary>
		/// ShouldSerialize/Reset pair used by the designer: Color.Empty marks the state as having
		/// no color of its own, and such a value is not serialized.
		/// </summary>
		public bool ShouldSerializeHoverForeColor() {
			return Color.Empty != this.foreColors[(int)State.Hover];
		}
		public void ResetHoverForeColor() {
			this.foreColors[(int)State.Hover] = Color.Empty;
		}

		[Category("Appearance")]
		[Description("アクティブ時に表示される前景色です。")]
		public Color ActiveForeColor {
			get { return this.foreColors[(int)State.Active]; }
			set {
				this.foreColors[(int)State.Active] = value;
				this.Invalidate();
			}
		}

		public bool ShouldSerializeActiveForeColor() {
			return Color.Empty != this.foreColors[(int)State.Active];
		}
		public void ResetActiveForeColor() {
			this.foreColors[(int)State.Active] = Color.Empty;
		}

		[Category("Appearance")]
		[Description("フォーカス時に表示される前景色です。")]
		public Color FocusedForeColor {
			get { return this.foreColors[(int)State.Focused]; }
			set {
				this.foreColors[(int)State.Focused] = value;
				this.Invalidate();
			}
		}

		public bool ShouldSerializeFocusedForeColor() {
			return Color.Empty != this.foreColors[(int)State.Focused];
		}
		public void ResetFocusedForeColor() {
			this.foreColors[(int)State.Focused] = Color.Empty;
		}

		[Category("Appearance")]
		[Description("既定ボタン時に表示される前景色です。")]
		public Color DefaultButtonForeColor {
			get { return this.foreColors[(int)State.DefaultButton]; }
			set {
				this.foreColors[(int)State.DefaultButton] = value;
				this.Invalidate();
			}
		}

		public bool ShouldSerializeDefaultButtonForeColor() {
			return Color.Empty != this.foreColors[(int)State.DefaultButton];
		}
		public void ResetDefaultButtonForeColor() {
			this.foreColors[(int)State.DefaultButton] = Color.Empty;
		}

		public override Color BackColor {
			get { return base.BackColor; }
			set {
				if ( this.backColorSetByMyself ) {
					this.backColorSetByMyself = false;
				}
				else {
					this.normalBackColor = value;
				}
				base.BackColor = value;
			}
		}

		[Category("Appearance")]
		[Description("マウス通過時に表示される背景色です。")]
		public Color HoverBackColor {
			get { return this.backColors[(int)State.Hover]; }
			set {
				this.backColors[(int)State.Hover] = value;
				this.Invalidate();
			}
		}

		/// <summary>
		/// Same ShouldSerialize/Reset pattern as for the fore colors, with Color.Empty as the unset
		/// value.
		/// </summary>
		public bool ShouldSerializeHoverBackColor() {
			return Color.Empty != this.backColors[(int)State.Hover];
		}
		public void ResetHoverBackColor() {
			this.backColors[(int)State.Hover] = Color.Empty;
		}

		[Category("Appearance")]
		[Description("アクティブ時に表示される背景色です。")]
		public Color ActiveBackColor {
			get { return this.backColors[(int)State.Active]; }
			set {
				this.backColors[(int)State.Active] = value;
				this.Invalidate();
			}
		}

		public bool ShouldSerializeActiveBackColor() {
			return Color.Empty != this.backColors[(int)State.Active];
		}
		public void ResetActiveBackColor() {
			this.backColors[(int)State.Active] = Color.Empty;
		}

		[Category("Appearance")]
		[Description("フォーカス時に表示される背景色です。")]
		public Color FocusedBackColor {
			get { return this.backColors[(int)State.Focused]; }
			set {
				this.backColors[(int)State.Focused] = value;
				this.Invalidate();
			}
		}

		public bool ShouldSerializeFocusedBackColor() {
			return Color.Empty != this.backColors[(int)State.Focused];
		}
		public void ResetFocusedBackColor() {
			this.backColors[(int)State.Focused] = Color.Empty;
		}

		[Category("Appearance")]
		[Description("既定ボタン時に表示される背景色です。")]
		public Color DefaultButtonBackColor {
			get { return this.backColors[(int)State.DefaultButton]; }
			set {
				this.backColors[(int)State.DefaultButton] = value;
				this.Invalidate();
			}
		}

		public bool ShouldSerializeDefaultButtonBackColor() {
			return Color.Empty != this.backColors[(int)State.DefaultButton];
		}
		public void ResetDefaultButtonBackColor() {
			this.backColors[(int)State.DefaultButton] = Color.Empty;
		}

		/// <summary>
		/// SetValue runs before VerifyValue, so the design-time pair checked there is the current
		/// one. The normal font and colors are taken from the properties as they are at creation.
		/// </summary>
		protected override void OnCreateControl() {
			this.SetValue();

			this.normalFont = this.Font;
			this.normalForeColor = this.ForeColor;
			this.normalBackColor = this.BackColor;

			this.SetRegions();
			Common.VerifyValue(this, this.ZyxCode, this.ZyxData, DesignMode);
			base.OnCreateControl();
		}

		protected override void OnSizeChanged(EventArgs e) {
			// Regions are built from the client rectangle, so a resize rebuilds them.
			this.SetValue();

			this.SetRegions();
			base.OnSizeChanged(e);
		}

		protected override void OnKeyDown(KeyEventArgs ke) {
			if ( this.Created ) {
				// KeyData must equal Space exactly, so Shift+Space does not set the flag. OnKeyUp
				// compares KeyCode instead and clears the flag on any Space release.
				if ( Keys.Space == ke.KeyData ) {
					this.spacePressed = true;
				}
			}
			base.OnKeyDown(ke);
		}

		protected override void OnKeyUp(KeyEventArgs ke) {
			if ( this.Created ) {
				if ( Keys.Space == ke.KeyCode ) {
					this.spacePressed = false;
					this.mouseDown = false;
					// Repaints so that OnPaint recomputes the state after the release.
					this.Invalidate();
				}
			}
			base.OnKeyUp(ke);
		}

		protected override void OnMouseDown(MouseEventArgs me) {
			if ( this.Created ) {
				if ( MouseButtons.Left == me.Button ) {
					this.mouseDown = true;
				}
			}
			base.OnMouseDown(me);
		}

		protected override void OnMouseUp(MouseEventArgs me) {
			if ( this.Created ) {
				if ( MouseButtons.Left == me.Button ) {
					this.mouseDown = false;
				}
			}
			base.OnMouseUp(me);
		}

		protected override void OnMouseMove(MouseEventArgs me) {
			if ( this.Created ) {
				// Invalidates only when the pointer crosses a boundary, taking the old point's
				// inside-ness before mousePoint is updated. Example: moving from (5,5) to (6,5)
				// inside a 50x20 rectangle gives true then true, so nothing repaints.
				if ( this.FitRegionToStateImage ) {
					// While no region is set, mousePoint is left unchanged.
					if ( this.Region != null ) {
						bool isVisible = this.Region.IsVisible(mousePoint);
						mousePoint.X = me.X;
						mousePoint.Y = me.Y;
						if ( isVisible != Region.IsVisible(mousePoint) ) {
							this.Invalidate();
						}
					}
				}
				else {
					bool isIn = this.ClientRectangle.Contains(mousePoint);
					mousePoint.X = me.X;
					mousePoint.Y = me.Y;
					if ( isIn != this.ClientRectangle.Contains(mousePoint) ) {
						this.Invalidate();
					}
				}
			}
			base.OnMouseMove(me);
		}

		protected override void OnMouseEnter(EventArgs e) {
			if ( this.Created ) {
				// Hover start and end repaint so the state is re-evaluated.
				this.mouseHover = true;
				this.Invalidate();
			}
			base.OnMouseEnter(e);
		}

		protected override void OnMouseLeave(EventArgs e) {
			if ( this.Created ) {
				this.mouseHover = false;
				this.Invalidate();
			}
			base.OnMouseLeave(e);
		}

		protected override void OnPaint(PaintEventArgs pe) {
			// The state is recomputed on every paint, including FlatStyle.System, where the base
			// class draws everything.
			this.SetState();
			
			if ( false == this.Created || FlatStyle.System == this.FlatStyle ) {
				base.OnPaint(pe);
				return;
			}
			
			Font font = Common.GetFont(this.fonts, this.State, this.Font, this.normalFont);
			// Assigns through the overridden setter only when the value differs; the flag keeps
			// normalFont unchanged.
			if ( object.ReferenceEquals(font, this.Font) == false ) {
				this.fontSetByMyself = true;
				this.Font = font;
			}

			Color foreColor = Common.GetColor(this.foreColors, this.State, this.ForeColor, this.normalForeColor);
			if ( foreColor != this.ForeColor ) {
				this.foreColorSetByMyself = true;
				this.ForeColor = foreColor;
			}

			Color backColor = Common.GetColor(this.backColors, this.State, this.BackColor, this.normalBackColor);
			if ( backColor != this.BackColor ) {
				this.backColorSetByMyself = true;
				this.BackColor = backColor;
			}

			base.OnPaint(pe);
			// Without a NormalImage only the base Button drawing is shown, already using the
			// state's font and colors.
			if ( this.NormalImage == null ) {
				return;
			}

			Bitmap bmp = Common.GetBitmap(this.bmps, this.State, this.currentBmp);
			// When the state's bitmap changes, the old one stops animating and the new one is
			// registered only if ImageAnimator can animate it. UpdateFrames then advances animated
			// images to their current frame.
			if ( object.ReferenceEquals(this.currentBmp, bmp) == false ) {
				ImageAnimator.StopAnimate(this.currentBmp, new EventHandler(this.OnFrameChanged));
				this.currentBmp = bmp;
				if ( ImageAnimator.CanAnimate(this.currentBmp) ) {
					ImageAnimator.Animate(this.currentBmp, new EventHandler(this.OnFrameChanged));
				}
			}
			ImageAnimator.UpdateFrames();

			if ( this.FitRegionToStateImage ) {
				// A clone is assigned so that the control's Region is a separate object from the
				// entry kept in rgns. It is assigned only when the shape differs, since a new
				// Region redraws the control.
				Region rgn = Common.GetRegion(this.rgns, this.State, this.Region);
				if ( this.Region == null || rgn.Equals(this.Region, pe.Graphics) == false ) {
					this.Region = rgn.Clone();
				}
			}
			else if ( this.Region != null ) {
				this.Region = null;
			}

			Graphics g = pe.Graphics;
			// Paints over the base drawing with the resolved back color, then tiles any
			// BackgroundImage.
			using ( SolidBrush brush = new SolidBrush(this.BackColor) ) {
				g.FillRectangle(brush, this.ClientRectangle);
			}
			if ( this.BackgroundImage != null ) {
				using ( TextureBrush brush = new TextureBrush(BackgroundImage) ) {
					g.FillRectangle(brush, ClientRectangle);
				}
			}
			
			// Bit number (int)State of DrawStateImage decides whether the state image is drawn;
			// the shift binds tighter than the mask. For example, a state valued 3 tests bit 3.
			if ( 0 != ((int)this.DrawStateImage >> (int)this.State & 1) ) {
				// A disabled control with no DisabledImage shows the Normal image greyed out
				// instead.
				if ( this.Enabled == false && this.bmps[(int)State.Disabled] == null ) {
					ControlPaint.DrawImageDisabled(g, this.bmps[(int)State.Normal], 0, 0, this.BackColor);
				}
				else {
					g.DrawImage(this.currentBmp, 0, 0, currentBmp.Width, this.currentBmp.Height);
				}
			}

			RectangleF rectF;
			if ( this.Image != null ) {
				// Places the Image with ImageAlign and RightToLeft, using a MiddleCenter area the
				// size of the current bitmap as the reference.
				rectF = Common.GetDrawRect(this.ClientRectangle,
					ContentAlignment.MiddleCenter, this.currentBmp.Size,
					this.ImageAlign, this.Image.Size, this.RightToLeft);

				if ( this.Enabled == false ) {
					ControlPaint.DrawImageDisabled(g, this.Image, (int)rectF.X, (int)rectF.Y, this.BackColor);
				}
				else {
					g.DrawImage(this.Image, rectF);
				}
			}

			if ( this.Text != "" ) {
				// Text uses a 1x1 reference size instead of the bitmap, with TextAlign and the
				// measured string size.
				rectF = Common.GetDrawRect(this.ClientRectangle,
					ContentAlignment.MiddleCenter, new Size(1, 1),
					this.TextAlign, g.MeasureString(this.Text, this.Font), this.RightToLeft);

				if ( this.Enabled ) {
					using ( SolidBrush brush = new SolidBrush(this.ForeColor) ) {
						g.DrawString(this.Text, this.Font, brush, rectF);
					}
					if ( this.Focused ) {
						// The focus rectangle starts one pixel up and left and is four pixels
						// larger. A text rectangle at (10,5) of 40x12 gives (9,4) of 44x16.
						ControlPaint.DrawFocusRectangle(g, new Rectangle((int)rectF.X - 1, (int)rectF.Y - 1, (int)rectF.Width + 4, (int)rectF.Height + 4));
					}
				}
				else {
					// Standard style draws embossed disabled text; other styles draw it with the
					// InactiveCaption brush.
					if ( FlatStyle.Standard == this.FlatStyle ) {
						ControlPaint.DrawStringDisabled(g, this.Text, this.Font, this.BackColor, rectF, null);
					}
					else {
						g.DrawString(this.Text, this.Font, SystemBrushes.InactiveCaption, rectF);
					}
				}
			}
		}
	}
}
