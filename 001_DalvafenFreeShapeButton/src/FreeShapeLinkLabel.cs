/*
 * Turns a LinkLabel into a state-driven, optionally irregular control that swaps its bitmap, font,
 * back color, link color and clickable region according to whether it is normal, hovered, pressed,
 * focused or disabled. Keyboard, mouse and focus handlers only update flags and invalidate, and
 * OnPaint then calls SetState to derive the current State from those flags through
 * Common.GetState, raising StateChanged when it differs. Per-state bitmaps, regions, fonts and
 * back colors live in arrays indexed by the State value, and the Common helpers pick the entry for
 * the current state. OnCreateControl must run before any of the image or region work takes effect,
 * because most handlers are gated on Created.
 */
namespace Dalvafen.FreeShapeButton
{
	using System;
	using System.Runtime.CompilerServices;
	using System.ComponentModel;
	using System.Drawing;
	using System.Windows.Forms;
	using Microsoft.Win32;

	[LicenseProvider(typeof(LicenseProvider))]
	[ToolboxBitmap(typeof(FreeShapeLinkLabel), "FreeShapeLinkLabel.ico")]
	public class FreeShapeLinkLabel : LinkLabel
	{
		#region 宣言部

		/// <summary>
		/// Holds the designer container so that Dispose can release it.
		/// </summary>
		private Container components = null;
		/// <summary>
		/// Last mouse position in client coordinates, used both for hit testing in OnMouseMove and
		/// as input to Common.GetState. It starts at (0,0) until the first move.
		/// </summary>
		private Point mousePoint = new Point(0, 0);	
		/// <summary>
		/// Per-state arrays are all indexed by (int)State and sized by State.Count, so every State
		/// value used as an index must stay below Count.
		/// </summary>
		private Bitmap[] bmps = new Bitmap[(int)State.Count];
		/// <summary>
		/// Bitmap currently registered with ImageAnimator. Dispose and OnPaint stop its animation
		/// before it is replaced.
		/// </summary>
		private Bitmap currentBmp = null;
		private Region[] rgns = new Region[(int)State.Count];
		private Font[] fonts = new Font[(int)State.Count];
		/// <summary>
		/// User-chosen font kept apart from base.Font, which OnPaint overwrites with per-state
		/// fonts.
		/// </summary>
		private Font normalFont = null;
		/// <summary>
		/// Set just before OnPaint assigns a state font, so that the Font setter does not record
		/// the temporary font as normalFont.
		/// </summary>
		private bool fontSetByMyself = false;
		private Color hoverLinkColor = Color.Empty;
		private Color focusedLinkColor = Color.Empty;
		private Color[] backColors = new Color[(int)State.Count];
		private Color normalBackColor = Color.Empty;
		/// <summary>
		/// Same role as fontSetByMyself, but for BackColor.
		/// </summary>
		private bool backColorSetByMyself = false;
		private bool spacePressed = false;
		private bool mouseDown = false;
		private bool mouseHover = false;
		private DrawStateImage drawStateImage = DrawStateImage.Always;
		private bool fitRegionToStateImage = false;
		private State state = State.Normal;
		private StateChangedEventHandler stateChanged;

		// 以下必須宣言
		private int zyxCode;
		private long zyxData;

		#endregion

		/// <summary>
		/// InitializeComponent only creates the components container. The state arrays are already
		/// allocated by the field initializers.
		/// </summary>
		public FreeShapeLinkLabel() : base()
		{
			InitializeComponent();
		}

		protected override void Dispose(bool disposing)
		{
			if(disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
				// A new delegate is built here, but delegates with the same target and method
				// compare equal, so this still unregisters the handler added in OnPaint.
				ImageAnimator.StopAnimate(currentBmp, new EventHandler(OnFrameChanged));
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			components = new Container();
		}
		
		#region IsValid

		// 以下2行とプロパティはいじらない。
		[DefaultValue(0)]
		[Browsable(false)]
		public int ZyxCode
		{
			get
			{
				return this.zyxCode;
			}
			set
			{
				this.zyxCode = value;
			}
		}

		// 以下2行とプロパティはいじらない。
		[DefaultValue(0L)]
		[Browsable(false)]
		public long ZyxData
		{
			get
			{
				return this.zyxData;
			}
			set
			{
				this.zyxData = value;
			}
		}

		/// <summary>
		/// Runs only in design mode. It stamps the current tick count together with the code that
		/// Common.GetValue derives from it. A zero code resets both values to zero instead of
		/// storing the time.
		/// </summary>
		private void SetValue()
		{
			// DesignTimeで利用時は保存用の値を生成
			if (this.DesignMode)
			{
				long time = DateTime.Now.Ticks;
				int code = Common.GetValue(this, time);
				if (code == 0)
				{
					this.ZyxCode = 0;
					this.ZyxData = 0;
				}
				else
				{
					this.ZyxCode = code;
					this.ZyxData = time;
				}
			}
		}

		#endregion

		#region メソッド

		/// <summary>
		/// Priority goes Active, then Hover, then Focused, then disabled link, then visited, then
		/// normal. Active wins even over a disabled link, and Hover or Focused count only when
		/// their color is not Color.Empty.
		/// </summary>
		private Color GetLinkColor()
		{
			if (this.State == State.Active)
			{
				return this.ActiveLinkColor;
			}
			if (this.State == State.Hover && this.HoverLinkColor != Color.Empty)
			{
				return this.HoverLinkColor;
			}
			if (this.State == State.Focused && this.FocusedLinkColor != Color.Empty)
			{
				return this.FocusedLinkColor;
			}
			// Reads only the first entry of Links, so it ignores any other link ranges.
			if (!this.Links[0].Enabled)
			{
				return this.DisabledLinkColor;
			}
			if (this.LinkVisited)
			{
				return this.VisitedLinkColor;
			}
			return this.LinkColor;
		}

		/// <summary>
		/// Used only when LinkBehavior is SystemDefault. It reads the current user's Internet
		/// Explorer "Anchor Underline" setting, and a missing key, a missing value or any text
		/// other than yes, no or hover yields SystemDefault, which GetFontStyle treats as no
		/// underline.
		/// </summary>
		private LinkBehavior GetLinkBehavior()
		{
			RegistryKey registryKey = Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Internet Explorer\Main");
			if (registryKey != null)
			{
				string str = (string) registryKey.GetValue("Anchor Underline");
				registryKey.Close();
				if (str != null)
				{
					if (str == "yes")
					{
						return LinkBehavior.AlwaysUnderline;
					}
					if (str == "no")
					{
						return LinkBehavior.NeverUnderline;
					}
					if (str == "hover")
					{
						return LinkBehavior.HoverUnderline;
					}
				}
			}
			return LinkBehavior.SystemDefault;
		}

		/// <summary>
		/// Strips any underline from the font's own style, then adds it back only for
		/// AlwaysUnderline, or for HoverUnderline while in the Hover or Active state.
		/// </summary>
		private FontStyle GetFontStyle()
		{
			FontStyle fontStyle = Font.Style & ~FontStyle.Underline;
			LinkBehavior behavior = LinkBehavior == LinkBehavior.SystemDefault ? GetLinkBehavior() : LinkBehavior;
			if (behavior == LinkBehavior.AlwaysUnderline || (behavior == LinkBehavior.HoverUnderline && (State == State.Hover || State == State.Active)))
			{
				fontStyle |= FontStyle.Underline;
			}
			return fontStyle;
		}

		/// <summary>
		/// Called by ImageAnimator on each new frame. It repaints only the current state's region
		/// when Common.GetRegion returns one, and otherwise repaints the whole control.
		/// </summary>
		private void OnFrameChanged(object o, EventArgs e)
		{
			Region rgn = Common.GetRegion(rgns, State, Region);
			if (rgn != null)
			{
				Invalidate(rgn);
			}
			else
			{
				Invalidate();
			}
		}

		/// <summary>
		/// Regions are rebuilt from ClientRectangle and the bitmaps, so this is skipped before
		/// creation, and OnCreateControl and OnSizeChanged call it again later.
		/// </summary>
		private void SetRegions()
		{
			if (Created)
			{
				Common.SetRegions(ClientRectangle, rgns, bmps);
			}
		}

		/// <summary>
		/// Losing focus clears the key and button flags, so a press that ends elsewhere cannot
		/// leave the control stuck as Active. StateChanged fires only when the newly computed state
		/// differs from the previous one.
		/// </summary>
		private void SetState()
		{
			if (!Focused)
			{
				spacePressed = false;
				mouseDown = false;
			}
			State before = state;
			state = Common.GetState(Enabled, spacePressed, mouseDown, Region, ClientRectangle, mousePoint, Focused, false, mouseHover);
			if (state != before)
			{
				OnStateChanged(new StateChangedEventArgs(State));
			}
		}

		#endregion

		#region イベント

		#region StateChanged

		public event StateChangedEventHandler StateChanged
		{
			// Synchronized accessors lock on the instance while they combine or remove the
			// delegate.
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			add
			{
				stateChanged += value;
			}
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			remove
			{
				stateChanged -= value;
			}
		}

		protected virtual void OnStateChanged(StateChangedEventArgs se)
		{
			if (stateChanged != null)
			{
				stateChanged(this, se);
			}
		}

		#endregion

		#endregion

		#region プロパティ

		#region 振る舞い

		[Category("Action")]
		[Description("現在の状態を取得します。")]
		[DefaultValue(State.Normal)]
		public State State
		{
			get
			{
				return state;
			}
		}

		#endregion

		#region 表示

		[Category("Appearance")]
		[Description("状態イメージを描画する状態を示します。")]
		[DefaultValue(DrawStateImage.Always)]
		public DrawStateImage DrawStateImage
		{
			get
			{
				return drawStateImage;
			}
			set
			{
				drawStateImage = value;
				Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("リージョンを状態イメージに合わせるかどうかを示します。")]
		[DefaultValue(false)]
		public bool FitRegionToStateImage
		{
			get
			{
				return fitRegionToStateImage;
			}
			set
			{
				fitRegionToStateImage = value;
				Invalidate();
			}
		}

		/// <summary>
		/// Acts as a one-shot command: setting true after creation resizes the control from
		/// Common.MaxSize over all bitmaps, and the getter always reports false, so the designer
		/// never stores it.
		/// </summary>
		[Category("Appearance")]
		[Description("サイズを状態イメージに合わせます。")]
		[DefaultValue(false)]
		public bool FitSizeToStateImage
		{
			get
			{
				return false;
			}
			set
			{
				if (value && Created)
				{
					Size = Common.MaxSize(new Size(8, 8), bmps);
				}
			}
		}

		[Category("Appearance")]
		[Description("通常時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap NormalImage
		{
			get
			{
				return bmps[(int) State.Normal];
			}
			// Every image setter rebuilds the regions before repainting, because the regions are
			// derived from the bitmaps.
			set
			{
				bmps[(int) State.Normal] = value;
				SetRegions();
				Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("マウス通過時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap HoverImage
		{
			get
			{
				return bmps[(int) State.Hover];
			}
			set
			{
				bmps[(int) State.Hover] = value;
				SetRegions();
				Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("アクティブ時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap ActiveImage
		{
			get
			{
				return bmps[(int) State.Active];
			}
			set
			{
				bmps[(int) State.Active] = value;
				SetRegions();
				Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("無効時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap DisabledImage
		{
			get
			{
				return bmps[(int) State.Disabled];
			}
			set
			{
				bmps[(int) State.Disabled] = value;
				SetRegions();
				Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("フォーカス時に表示されるイメージです。")]
		[DefaultValue(null)]
		public Bitmap FocusedImage
		{
			get
			{
				return bmps[(int) State.Focused];
			}
			set
			{
				bmps[(int) State.Focused] = value;
				SetRegions();
				Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("マウス通過時に表示されるフォントです。")]
		[DefaultValue(null)]
		public Font HoverFont
		{
			get
			{
				return fonts[(int) State.Hover];
			}
			set
			{
				fonts[(int) State.Hover] = value;
				Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("アクティブ時に表示されるフォントです。")]
		[DefaultValue(null)]
		public Font ActiveFont
		{
			get
			{
				return fonts[(int) State.Active];
			}
			set
			{
				fonts[(int) State.Active] = value;
				Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("無効時に表示されるフォントです。")]
		[DefaultValue(null)]
		public Font DisabledFont
		{
			get
			{
				return fonts[(int) State.Disabled];
			}
			set
			{
				fonts[(int) State.Disabled] = value;
				Invalidate();
			}
		}

		[Category("Appearance")]
		[Description("フォーカス時に表示されるフォントです。")]
		[DefaultValue(null)]
		public Font FocusedFont
		{
			get
			{
				return fonts[(int) State.Focused];
			}
			set
			{
				fonts[(int) State.Focused] = value;
				Invalidate();
			}
		}

		/// <summary>
		/// Setting Font from outside records the value as normalFont. A set made by OnPaint only
		/// clears the flag, so the user's font is kept as the baseline that Common.GetFont falls
		/// back to.
		/// </summary>
		public override Font Font
		{
			get
			{
				return base.Font;
			}
			set
			{
				if (!fontSetByMyself)
				{
					normalFont = value;
				}
				else
				{
					fontSetByMyself = false;
				}
				base.Font = value;
			}
		}

		[Category("Appearance")]
		[Description("マウス通過時に表示される前景色です。")]
		public Color HoverLinkColor
		{
			get
			{
				return hoverLinkColor;
			}
			set
			{
				hoverLinkColor = value;
				Invalidate();
			}
		}

		/// <summary>
		/// ShouldSerialize and Reset pairs let the designer treat Color.Empty as the unset value
		/// for these colors.
		/// </summary>
		public bool ShouldSerializeHoverLinkColor()
		{
			return hoverLinkColor != Color.Empty;
		}

		public void ResetHoverLinkColor()
		{
			hoverLinkColor = Color.Empty;
		}

		[Category("Appearance")]
		[Description("フォーカス通過時に表示される前景色です。")]
		public Color FocusedLinkColor
		{
			get
			{
				return focusedLinkColor;
			}
			set
			{
				focusedLinkColor = value;
				Invalidate();
			}
		}

		public bool ShouldSerializeFocusedLinkColor()
		{
			return focusedLinkColor != Color.Empty;
		}

		public void ResetFocusedLinkColor()
		{
			focusedLinkColor = Color.Empty;
		}

		/// <summary>
		/// Follows the same flag scheme as Font, so normalBackColor keeps the user's color while
		/// OnPaint applies state colors.
		/// </summary>
		public override Color BackColor
		{
			get
			{
				return base.BackColor;
			}
			set
			{
				if (!backColorSetByMyself)
				{
					normalBackColor = value;
				}
				else
				{
					backColorSetByMyself = false;
				}
				base.BackColor = value;
			}
		}

		[Category("Appearance")]
		[Description("マウス通過時に表示される背景色です。")]
		public Color HoverBackColor
		{
			get
			{
				return backColors[(int) State.Hover];
			}
			set
			{
				backColors[(int) State.Hover] = value;
				Invalidate();
			}
		}

		public bool ShouldSerializeHoverBackColor()
		{
			return backColors[(int) State.Hover] != Color.Empty;
		}

		public void ResetHoverBackColor()
		{
			backColors[(int) State.Hover] = Color.Empty;
		}

		[Category("Appearance")]
		[Description("アクティブ時に表示される背景色です。")]
		public Color ActiveBackColor
		{
			get
			{
				return backColors[(int) State.Active];
			}
			set
			{
				backColors[(int) State.Active] = value;
				Invalidate();
			}
		}

		public bool ShouldSerializeActiveBackColor()
		{
			return backColors[(int) State.Active] != Color.Empty;
		}

		public void ResetActiveBackColor()
		{
			backColors[(int) State.Active] = Color.Empty;
		}

		[Category("Appearance")]
		[Description("フォーカス時に表示される背景色です。")]
		public Color FocusedBackColor
		{
			get
			{
				return backColors[(int) State.Focused];
			}
			set
			{
				backColors[(int) State.Focused] = value;
				Invalidate();
			}
		}

		public bool ShouldSerializeFocusedBackColor()
		{
			return backColors[(int) State.Focused] != Color.Empty;
		}

		public void ResetFocusedBackColor()
		{
			backColors[(int) State.Focused] = Color.Empty;
		}

		#endregion

		#endregion

		#region イベント処理

		/// <summary>
		/// SetValue runs before VerifyValue so that the design-mode values exist when they are
		/// checked. Font and BackColor are captured as the normal baseline before any state swap
		/// can change them.
		/// </summary>
		protected override void OnCreateControl()
		{
			// 以下1行必須
			SetValue();

			normalFont = Font;
			normalBackColor = BackColor;
			SetRegions();
			Common.VerifyValue(this, this.ZyxCode, this.ZyxData, this.DesignMode);
			base.OnCreateControl();
		}

		protected override void OnSizeChanged(EventArgs e)
		{
			// Regions depend on ClientRectangle, so a resize rebuilds them.
			SetValue();
			SetRegions();
			base.OnSizeChanged(e);
		}

		protected override void OnKeyDown(KeyEventArgs ke)
		{
			// KeyDown compares KeyData, so Space held with a modifier does not set the flag, while
			// OnKeyUp compares KeyCode and clears the flag on any Space release.
			if (Created && ke.KeyData == Keys.Space)
			{
				spacePressed = true;
			}
			base.OnKeyDown(ke);
		}

		protected override void OnKeyUp(KeyEventArgs ke)
		{
			if (Created && ke.KeyCode == Keys.Space)
			{
				spacePressed = false;
				mouseDown = false;
				Invalidate();
			}
			base.OnKeyUp(ke);
		}

		protected override void OnMouseDown(MouseEventArgs me)
		{
			if (Created && me.Button == MouseButtons.Left)
			{
				mouseDown = true;
				Invalidate();
			} 
			base.OnMouseDown(me);
		}

		protected override void OnMouseUp(MouseEventArgs me)
		{
			if (Created && me.Button == MouseButtons.Left)
			{
				mouseDown = false;
				Invalidate();
			}
			base.OnMouseUp(me);
		}

		/// <summary>
		/// Repaints only when the pointer crosses the boundary of the hit area. That area is
		/// ClientRectangle normally, or the current Region when FitRegionToStateImage is on. For
		/// example, moving from (5,5) to (6,5) inside the area causes no Invalidate.
		/// </summary>
		protected override void OnMouseMove(MouseEventArgs me)
		{
			if (Created)
			{
				if (!FitRegionToStateImage)
				{
					bool before = ClientRectangle.Contains(mousePoint);
					mousePoint.X = me.X;
					mousePoint.Y = me.Y;
					if (before != ClientRectangle.Contains(mousePoint))
					{
						Invalidate();
					}
				}
				else if (Region != null)
				{
					bool before = Region.IsVisible(mousePoint);
					mousePoint.X = me.X;
					mousePoint.Y = me.Y;
					if (before != Region.IsVisible(mousePoint))
					{
						Invalidate();
					}
				}
			}
			base.OnMouseMove(me);
		}

		protected override void OnMouseEnter(EventArgs e)
		{
			if (Created)
			{
				mouseHover = true;
				Invalidate();
			}
			base.OnMouseEnter (e);
		}

		protected override void OnMouseLeave(EventArgs e)
		{
			if (Created)
			{
				mouseHover = false;
				Invalidate();
			}
			base.OnMouseLeave (e);
		}

		#region OnPaint

		/// <summary>
		/// State is recomputed first, so every Invalidate in the input handlers is what actually
		/// advances the state.
		/// </summary>
		protected override void OnPaint(PaintEventArgs pe)
		{
			SetState();

			// With the System flat style, or before creation, the control paints as a plain
			// LinkLabel.
			if (!Created || FlatStyle == FlatStyle.System)
			{
				base.OnPaint (pe);
				return;
			}
			
			// Assigning Font or BackColor here goes through the overridden setters with the flag
			// raised, so the baseline values stay untouched.
			Font font = Common.GetFont(fonts, State, Font, normalFont);
			if (font != Font)
			{
				fontSetByMyself = true;
				Font = font;
			}
			Color linkColor = GetLinkColor();
			Color backColor = Common.GetColor(backColors, State, BackColor, normalBackColor);
			if (backColor != BackColor)
			{
				backColorSetByMyself = true;
				BackColor = backColor;
			}
		
			base.OnPaint(pe);

			// With no NormalImage, the control keeps the base LinkLabel drawing and only the
			// per-state font and back color apply.
			if (NormalImage == null)
			{
				return;
			}
			// When the state bitmap changes, the old animation is stopped before the new bitmap is
			// animated, so at most one bitmap stays registered.
			Bitmap bmp = Common.GetBitmap(bmps, State, currentBmp);
			if (bmp != currentBmp)
			{
				ImageAnimator.StopAnimate(currentBmp, new EventHandler(OnFrameChanged));
				currentBmp = bmp;
				if (ImageAnimator.CanAnimate(currentBmp))
				{
					ImageAnimator.Animate(currentBmp, new EventHandler(OnFrameChanged));
				}
			}
			ImageAnimator.UpdateFrames();
			if (FitRegionToStateImage)
			{
				// The region is cloned so that the control owns its own copy and the shared entry
				// in rgns is not replaced. It is assigned only when the shape differs, since a new
				// Region redraws the control.
				Region rgn = Common.GetRegion(rgns, State, Region);
				if (Region == null || !rgn.Equals(Region, pe.Graphics))
				{
					Region = rgn.Clone();
				}
			}
			else if (Region != null)
			{
				Region = null;
			}

			// Fills over everything base.OnPaint drew, so the following steps fully redraw the
			// control.
			using (SolidBrush brush = new SolidBrush(BackColor))
			{
				pe.Graphics.FillRectangle(brush, ClientRectangle);
			}

			if (BackgroundImage != null)
			{
				using (TextureBrush brush = new TextureBrush(BackgroundImage))
				{
					pe.Graphics.FillRectangle(brush, ClientRectangle);
				}
			}
			// Treats DrawStateImage as a bit mask indexed by the State value. For example, a mask
			// of 5 (bits 0 and 2) gives (5 >> 2) & 1 = 1 for the state numbered 2, and (5 >> 1) &
			// 1 = 0 for the state numbered 1.
			if (((int) this.DrawStateImage >> (int) this.State & 1) != 0)
			{
				// When disabled with no DisabledImage, the normal bitmap is drawn greyed instead.
				if (!Enabled && bmps[(int) State.Disabled] == null)
				{
					ControlPaint.DrawImageDisabled(pe.Graphics, bmps[(int) State.Normal], 0, 0, BackColor);
				}
				else
				{
					pe.Graphics.DrawImage(currentBmp, 0, 0, currentBmp.Width, currentBmp.Height);
				} 
			}

			RectangleF rect;

			if (Image != null)
			{
				// Places Image with ImageAlign and RightToLeft, using the current state bitmap's
				// size as an argument to Common.GetDrawRect.
				rect = Common.GetDrawRect(ClientRectangle, ContentAlignment.MiddleCenter, currentBmp.Size, ImageAlign, Image.Size, RightToLeft);
				if (!Enabled)
				{
					ControlPaint.DrawImageDisabled(pe.Graphics, Image, (int) rect.X, (int) rect.Y, BackColor);
				}
				else
				{
					pe.Graphics.DrawImage(Image, rect);
				}
			}

			if (Text != "")
			{
				// Text is positioned the same way, with a 1x1 size in place of the bitmap size and
				// the measured string size.
				rect = Common.GetDrawRect(ClientRectangle, ContentAlignment.MiddleCenter, new System.Drawing.Size(1, 1), TextAlign, pe.Graphics.MeasureString(Text, Font), RightToLeft);
				if (Enabled)
				{
					// A temporary font carries the underline choice from GetFontStyle and is
					// disposed after drawing.
					using (font = new Font(Font, GetFontStyle()))
					using (SolidBrush brush = new SolidBrush(linkColor))
					{
						pe.Graphics.DrawString(Text, font, brush, rect);
					}
					if (Focused)
					{
						// The focus box starts 1 pixel above and left of the text and is 4 pixels
						// wider and taller. For example, a text rectangle of (10,5,40,12) becomes
						// (9,4,44,16).
						ControlPaint.DrawFocusRectangle(pe.Graphics, new Rectangle((int) rect.X - 1, (int) rect.Y - 1, (int) rect.Width + 4, (int) rect.Height + 4));
					}
				}
				else
				{
					// Disabled text is drawn embossed for the Standard style, and otherwise in the
					// InactiveCaption system color.
					if (FlatStyle == FlatStyle.Standard)
					{
						ControlPaint.DrawStringDisabled(pe.Graphics, Text, Font, BackColor, rect, null);
					}
					else
					{
						pe.Graphics.DrawString(Text, Font, SystemBrushes.InactiveCaption, rect);
					}
				}
			}
		}
		
		#endregion

		#endregion
	}
}
