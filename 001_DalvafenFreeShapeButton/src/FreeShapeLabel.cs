/*
 * Label that draws its own per-state picture, font, fore and back colour, and can clip itself to
 * the picture's shape. Mouse, focus and enable events only set flags and invalidate; OnPaint then
 * asks Common.GetState for the current State, raises StateChanged if it moved, and swaps the font,
 * colours, bitmap and Region to match. The per-state values live in arrays indexed by (int)State,
 * while the "normal" font and colours are captured in OnCreateControl. Animated bitmaps are driven
 * by ImageAnimator, whose frame callback repaints the current state's region.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.Runtime.CompilerServices;

namespace Dalvafen.FreeShapeButton {
	/// <summary>
	/// Sized by State.Count and indexed by (int)State, so every State value below Count has one
	/// slot in each per-state array.
	/// </summary>
	[ ToolboxBitmap(typeof(FreeShapeLabel),"FreeShapeLabel.ico"), LicenseProvider(typeof(LicenseProvider)) ]
	public class FreeShapeLabel:Label {
		private System.ComponentModel.Container components;
		private int zyxCode;
		private long zyxData;
		private bool mouseDown,mouseHover;
		private Point mousePoint=new Point(0,0);
		private Bitmap[] bmps=new Bitmap[(int)State.Count];
		private Region[] rgns=new Region[(int)State.Count];
		private Bitmap currentBmp;
		private Font[] fonts=new Font[(int)State.Count];
		private Font normalFont;
		/// <summary>
		/// Set just before OnPaint assigns a state value through the overridden property, so that
		/// setter does not take it as the user's new normal value.
		/// </summary>
		private bool fontSetByMyself,foreColorSetByMyself,backColorSetByMyself;
		private Color[] foreColors=new Color[(int)State.Count],backColors=new Color[(int)State.Count];
		/// <summary>
		/// Color.Empty in a per-state colour slot marks "not set"; the ShouldSerialize and Reset
		/// methods rely on that.
		/// </summary>
		private Color normalForeColor=Color.Empty,normalBackColor=Color.Empty;
		private StateChangedEventHandler StateChangedEvent;
		private State state;
		private DrawStateImage drawStateImage=Dalvafen.FreeShapeButton.DrawStateImage.Always;
		/// <summary>
		/// Cached so a frame change can be redrawn and so animation of this bitmap can be stopped
		/// when the state or the control goes away.
		/// </summary>
		private bool fitRegionToStateImage;

		public FreeShapeLabel() {
			InitializeComponent();
		}

		protected override void Dispose(bool disposing) {
			if(disposing) {
				if(components!=null) {
					components.Dispose();
				}
				// Unhooks the frame callback for the bitmap being animated, if any.
				ImageAnimator.StopAnimate(this.currentBmp,new EventHandler(this.OnFrameChanged));
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
			this.components=new System.ComponentModel.Container();
		}
		#endregion

		[ Browsable(false) , DefaultValue(0) ]
		public int ZyxCode {
			get { return(this.zyxCode); }
			set { this.zyxCode=value; }
		}

		[ Browsable(false) , DefaultValue(0L) ]
		public long ZyxData {
			get { return(this.zyxData); }
			set { this.zyxData=value; }
		}

		/// <summary>
		/// Only acts in design mode: stores the current tick count and the code Common.GetValue
		/// returns for it, or zero in both properties when that code is zero.
		/// </summary>
		private void SetValue() {
			if(this.DesignMode) {
				long data=DateTime.Now.Ticks;
				int code=Common.GetValue(this,data);
				if(code==0) {
					this.ZyxCode=0;
					this.ZyxData=0L;
				} else {
					this.ZyxCode=code;
					this.ZyxData=data;
				}
			}
		}

		private void OnFrameChanged(object o,EventArgs e) {
			// Repaints only the current state's region when Common.GetRegion yields one, otherwise
			// the whole control.
			Region region=Common.GetRegion(this.rgns,this.State,this.Region);
			if(region==null) {
				Invalidate();
			} else {
				Invalidate(region);
			}
		}

		private void SetRegions() {
			// Regions are built from ClientRectangle and the bitmaps, so nothing is built before
			// the handle exists; OnCreateControl and OnSizeChanged call this again later.
			if(this.Created) {
				Common.SetRegions(this.ClientRectangle,this.rgns,this.bmps);
			}
		}

		private void SetState() {
			State oldState=this.state;
			// Recomputed on every paint, not in the mouse handlers, so StateChanged fires only
			// when a repaint happens after a change.
			this.state=Common.GetState(this.Enabled,false,this.mouseDown,this.Region,
				this.ClientRectangle,this.mousePoint,this.Focused,false,this.mouseHover);
			if(this.state!=oldState) {
				this.OnStateChanged(new StateChangedEventArgs(this.State));
			}
		}

		public event StateChangedEventHandler StateChanged {
			// Synchronized accessors lock on this instance while the delegate is combined or
			// removed.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { this.StateChangedEvent+=value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { this.StateChangedEvent-=value; }
		}
		protected virtual void OnStateChanged(StateChangedEventArgs se) {
			if(this.StateChangedEvent!=null) {
				this.StateChangedEvent.Invoke(this,se);
			}
		}

		[ Category("Action") , Description("現在の状態を取得します。") , DefaultValue(State.Normal) ]
		public State State {
			get { return(this.state); }
		}

		[ Category("Appearance") , Description("状態イメージを描画する状態を示します。") , DefaultValue(DrawStateImage.Always) ]
		public DrawStateImage DrawStateImage {
			get { return(this.drawStateImage); }
			set {
				this.drawStateImage=value;
				this.Invalidate();
			}
		}

		[ Category("Appearance") , Description("リージョンを状態イメージに合わせるかどうかを示します。") , DefaultValue(false) ]
		public bool FitRegionToStateImage {
			get { return(this.fitRegionToStateImage); }
			set {
				this.fitRegionToStateImage=value;
				this.Invalidate();
			}
		}

		[ Category("Appearance") , Description("サイズを状態イメージに合わせます。") , DefaultValue(false) ]
		public bool FitSizeToStateImage {
			// Acts as a one-shot command: the getter is always false, so the designer keeps no
			// true value, and setting true resizes the control through Common.MaxSize, which gets
			// an 8x8 size and the state bitmaps.
			get { return(false); }
			set {
				if(value && this.Created) {
					this.Size=Common.MaxSize(new Size(8,8),this.bmps);
				}
			}
		}

		[ Category("Appearance") , Description("通常時に表示されるイメージです。") , DefaultValue(null) ]
		public Bitmap NormalImage {
			get { return(this.bmps[(int)State.Normal]); }
			set {
				this.bmps[(int)State.Normal]=value;
				// Each image setter rebuilds the regions because the shape may come from the new
				// bitmap.
				this.SetRegions();
				this.Invalidate();
			}
		}

		[ Category("Appearance") , Description("マウス通過時に表示されるイメージです。") , DefaultValue(null) ]
		public Bitmap HoverImage {
			get { return(this.bmps[(int)State.Hover]); }
			set {
				this.bmps[(int)State.Hover]=value;
				this.SetRegions();
				this.Invalidate();
			}
		}

		[ Category("Appearance") , Description("アクティブ時に表示されるイメージです。") , DefaultValue(null) ]
		public Bitmap ActiveImage {
			get { return(this.bmps[(int)State.Active]); }
			set {
				this.bmps[(int)State.Active]=value;
				this.SetRegions();
				this.Invalidate();
			}
		}

		[ Category("Appearance") , Description("無効時に表示されるイメージです。") , DefaultValue(null) ]
		public Bitmap DisabledImage {
			get { return(this.bmps[(int)State.Disabled]); }
			set {
				this.bmps[(int)State.Disabled]=value;
				this.SetRegions();
				this.Invalidate();
			}
		}

		public override Font Font {
			get { return(base.Font); }
			set {
				// A user assignment is remembered as the normal font; an assignment flagged by
				// OnPaint is not. The flag is cleared on each set, so it covers one assignment
				// only.
				if(!this.fontSetByMyself) {
					this.normalFont=value;
				}
				this.fontSetByMyself=false;
				base.Font=value;
			}
		}

		[ Category("Appearance") , Description("マウス通過時に表示されるフォントです。") , DefaultValue(null) ]
		public Font HoverFont {
			get { return(this.fonts[(int)State.Hover]); }
			set {
				this.fonts[(int)State.Hover]=value;
				this.Invalidate();
			}
		}

		[ Category("Appearance") , Description("アクティブ時に表示されるフォントです。") , DefaultValue(null) ]
		public Font ActiveFont {
			get { return(this.fonts[(int)State.Active]); }
			set {
				this.fonts[(int)State.Active]=value;
				this.Invalidate();
			}
		}

		[ Category("Appearance") , Description("無効時に表示されるフォントです。") , DefaultValue(null) ]
		public Font DisabledFont {
			get { return(this.fonts[(int)State.Disabled]); }
			set {
				this.fonts[(int)State.Disabled]=value;
				this.Invalidate();
			}
		}

		public override Color ForeColor {
			get { return(base.ForeColor); }
			set {
				if(!this.foreColorSetByMyself) {
					this.normalForeColor=value;
				}
				this.foreColorSetByMyself=false;
				base.ForeColor=value;
			}
		}

		[ Category("Appearance") , Description("マウス通過時に表示される前景色です。") ]
		public Color HoverForeColor {
			get { return(this.foreColors[(int)State.Hover]); }
			set {
				this.foreColors[(int)State.Hover]=value;
				this.Invalidate();
			}
		}
		/// <summary>
		/// Designer pattern: the colour is written to designer code only when set, and Reset
		/// returns it to Color.Empty.
		/// </summary>
		public bool ShouldSerializeHoverForeColor() {
			return(this.foreColors[(int)State.Hover]!=Color.Empty);
		}
		public void ResetHoverForeColor() {
			this.foreColors[(int)State.Hover]=Color.Empty;
		}

		[ Category("Appearance") , Description("アクティブ時に表示される前景色です。") ]
		public Color ActiveForeColor {
			get { return(this.foreColors[(int)State.Active]); }
			set {
				this.foreColors[(int)State.Active]=value;
				this.Invalidate();
			}
		}
		public bool ShouldSerializeActiveForeColor() {
			return(this.foreColors[(int)State.Active]!=Color.Empty);
		}
		public void ResetActiveForeColor() {
			this.foreColors[(int)State.Active]=Color.Empty;
		}

		public override Color BackColor {
			get { return(base.BackColor); }
			set {
				if(!this.backColorSetByMyself) {
					this.normalBackColor=value;
				}
				this.backColorSetByMyself=false;
				base.BackColor=value;
			}
		}

		[ Category("Appearance") , Description("マウス通過時に表示される背景色です。") ]
		public Color HoverBackColor {
			get { return(this.backColors[(int)State.Hover]); }
			set {
				this.backColors[(int)State.Hover]=value;
				this.Invalidate();
			}
		}
		public bool ShouldSerializeHoverBackColor() {
			return(this.backColors[(int)State.Hover]!=Color.Empty);
		}
		public void ResetHoverBackColor() {
			this.backColors[(int)State.Hover]=Color.Empty;
		}

		[ Category("Appearance") , Description("アクティブ時に表示される背景色です。") ]
		public Color ActiveBackColor {
			get { return(this.backColors[(int)State.Active]); }
			set {
				this.backColors[(int)State.Active]=value;
				this.Invalidate();
			}
		}
		public bool ShouldSerializeActiveBackColor() {
			return(this.backColors[(int)State.Active]!=Color.Empty);
		}
		public void ResetActiveBackColor() {
			this.backColors[(int)State.Active]=Color.Empty;
		}

//--

		protected override void OnCreateControl() {
			// Order matters: the normal font and colours must be captured before any paint swaps
			// in a state value, and the regions need the handle, which exists by now.
			this.SetValue();

			this.normalFont=this.Font;
			this.normalForeColor=this.ForeColor;
			this.normalBackColor=this.BackColor;

			this.SetRegions();
			Common.VerifyValue(this,this.ZyxCode,this.ZyxData,this.DesignMode);
			base.OnCreateControl();
		}

		protected override void OnSizeChanged(EventArgs e) {
			// Regions depend on ClientRectangle, so a resize rebuilds them.
			this.SetValue();
			this.SetRegions();
			base.OnSizeChanged(e);
		}

		protected override void OnMouseDown(MouseEventArgs me) {
			// Only the left button counts as pressed; the next paint turns the flag into a state.
			if(this.Created) {
				if(me.Button==MouseButtons.Left) {
					this.mouseDown=true;
					this.Invalidate();
				}
			}
			base.OnMouseDown(me);
		}

		protected override void OnMouseUp(MouseEventArgs me) {
			if(this.Created) {
				if(me.Button==MouseButtons.Left) {
					this.mouseDown=false;
					this.Invalidate();
				}
			}
			base.OnMouseUp(me);
		}

		protected override void OnMouseMove(MouseEventArgs me) {
			bool incl;
			if(this.Created) {
				if(!this.FitRegionToStateImage) {
					// The old inside/outside result is taken before mousePoint moves, so a repaint
					// happens only when the pointer crosses the client edge, not on every move.
					incl=this.ClientRectangle.Contains(this.mousePoint);
					this.mousePoint.X=me.X;
					this.mousePoint.Y=me.Y;
					if(incl!=this.ClientRectangle.Contains(this.mousePoint)) {
						this.Invalidate();
					}
				} else if(this.Region!=null) {
					incl=this.Region.IsVisible(this.mousePoint);
					this.mousePoint.X=me.X;
					this.mousePoint.Y=me.Y;
					if(incl!=this.Region.IsVisible(this.mousePoint)) {
						this.Invalidate();
					}
				}
			}
			base.OnMouseMove(me);
		}

		protected override void OnMouseEnter(EventArgs e) {
			if(this.Created) {
				this.mouseHover=true;
				this.Invalidate();
			}
			base.OnMouseEnter(e);
		}

		protected override void OnMouseLeave(EventArgs e) {
			if(this.Created) {
				this.mouseHover=false;
				this.Invalidate();
			}
			base.OnMouseLeave(e);
		}

		protected override void OnPaint(PaintEventArgs pe) {
			SetState();
			// System flat style and a control without a handle get stock Label painting only.
			if(!this.Created || this.FlatStyle==FlatStyle.System) {
				base.OnPaint(pe);
				return;
			}

			// Font and colours are set through the properties with the flag raised, so the state
			// values are applied without replacing the stored normal ones.
			Font font=Common.GetFont(this.fonts,this.State,this.Font,this.normalFont);
			if(font!=this.Font) {
				this.fontSetByMyself=true;
				this.Font=font;
			}
			Color color=Common.GetColor(this.foreColors,this.State,this.ForeColor,this.normalForeColor);
			if(color!=this.ForeColor) {
				this.foreColorSetByMyself=true;
				this.ForeColor=color;
			}
			color=Common.GetColor(this.backColors,this.State,this.BackColor,this.normalBackColor);
			if(color!=this.BackColor) {
				this.backColorSetByMyself=true;
				this.BackColor=color;
			}
			// Base painting runs first; everything below paints over it.
			base.OnPaint(pe);

			// Without a normal image, the state font and colours still apply but the custom
			// drawing below is skipped.
			if(this.NormalImage==null) {
				return;
			}
			Bitmap bmp=Common.GetBitmap(this.bmps,this.State,this.currentBmp);
			// On a change of bitmap the old animation is stopped before the new one starts, and
			// only bitmaps ImageAnimator can animate are hooked up.
			if(bmp!=this.currentBmp) {
				ImageAnimator.StopAnimate(this.currentBmp,new EventHandler(this.OnFrameChanged));
				this.currentBmp=bmp;
				if(ImageAnimator.CanAnimate(this.currentBmp)) {
					ImageAnimator.Animate(this.currentBmp,new EventHandler(this.OnFrameChanged));
				}
			}
			// Advances any animated bitmap to its current frame before it is drawn.
			ImageAnimator.UpdateFrames();
			if(this.FitRegionToStateImage) {
				Region region=Common.GetRegion(this.rgns,this.State,this.Region);
				// The control gets a clone, so the cached per-state region in rgns stays its own
				// object. It is assigned only when the shape differs, since a new Region redraws
				// the control.
				if(this.Region==null || !region.Equals(this.Region,pe.Graphics)) {
					this.Region=region.Clone();
				}
			} else if(this.Region!=null) {
				// Clearing the Region restores the full rectangle when the image fit is turned
				// off.
				this.Region=null;
			}

			// Repaints the background over the base output, then tiles BackgroundImage on top.
			using(SolidBrush brush=new SolidBrush(this.BackColor)) {
				pe.Graphics.FillRectangle(brush,this.ClientRectangle);
			}
			if(this.BackgroundImage!=null) {
				using(TextureBrush brush=new TextureBrush(this.BackgroundImage)) {
					pe.Graphics.FillRectangle(brush,this.ClientRectangle);
				}
			}

			// DrawStateImage is read as a bit mask with one bit per State value. For example, a
			// mask value of 5 (binary 101) with State value 2 gives 5>>2 = 1, and 1 & 1 = 1, so
			// the image is drawn; with State value 1 it gives 2, and 2 & 1 = 0, so it is not
			// drawn.
			if(((int)this.DrawStateImage>>(int)this.State & 0x01)!=0) {
				// When disabled with no disabled image, the normal image is drawn greyed instead.
				if(this.Enabled || this.bmps[(int)State.Disabled]!=null) {
					pe.Graphics.DrawImage(this.currentBmp,0,0,this.currentBmp.Width,this.currentBmp.Height);
				} else {
					ControlPaint.DrawImageDisabled(pe.Graphics,this.bmps[(int)State.Normal],0,0,this.BackColor);
				}
			}
			if(this.Image!=null) {
				RectangleF rect;
				// Image is placed by ImageAlign inside the area given by the state bitmap's size,
				// centred in the client rectangle and mirrored for RightToLeft as
				// Common.GetDrawRect decides.
				rect=Common.GetDrawRect(this.ClientRectangle,ContentAlignment.MiddleCenter,this.currentBmp.Size,
					this.ImageAlign,this.Image.Size,this.RightToLeft);
				if(this.Enabled) {
					pe.Graphics.DrawImage(this.Image,rect);
				} else {
					ControlPaint.DrawImageDisabled(pe.Graphics,this.Image,(int)rect.X,(int)rect.Y,this.BackColor);
				}
			}
			if(this.Text!="") {
				RectangleF rect;
				// Text uses a 1x1 area as its anchor, with its measured size aligned by TextAlign.
				rect=Common.GetDrawRect(this.ClientRectangle,ContentAlignment.MiddleCenter,new Size(1,1),
					this.TextAlign,pe.Graphics.MeasureString(this.Text,this.Font),this.RightToLeft);
				if(this.Enabled) {
					using(SolidBrush brush=new SolidBrush(this.ForeColor)) {
						pe.Graphics.DrawString(this.Text,this.Font,brush,rect);
					}
					if(this.Focused) {
						// Focus rectangle is the text rectangle moved one pixel up and left and
						// four pixels larger, so it stays clear of the glyphs.
						ControlPaint.DrawFocusRectangle(pe.Graphics,
							new Rectangle((int)rect.X-1,(int)rect.Y-1,(int)rect.Width+4,(int)rect.Height+4));
					}
				} else {
					// Standard style uses the system embossed disabled text; other styles use the
					// InactiveCaption brush.
					if(this.FlatStyle==FlatStyle.Standard) {
						ControlPaint.DrawStringDisabled(pe.Graphics,this.Text,this.Font,this.BackColor,rect,null);
					} else {
						pe.Graphics.DrawString(this.Text,this.Font,SystemBrushes.InactiveCaption,rect);
					}
				}
			}
		}
	}
}
