/*
 * Turns a Windows Forms form into a button-like window whose picture, region, font and colors
 * follow a State. The State is computed from the enabled, pressed, hover, focus and mouse-position
 * flags. Mouse and focus handlers only update flags and invalidate. OnPaint calls SetState, which
 * raises StateChanged on a change, then applies that state's font and colors, switches and
 * animates the state's bitmap, optionally clips the form to the state's region, and paints
 * background and image. Per-state bitmaps, regions, fonts and colors sit in arrays indexed by the
 * State value cast to int. Regions are built only once the control is created, after the license
 * values are set and checked in OnCreateControl.
 */
using System;
using System.Drawing;
using System.Drawing.Design;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Dalvafen.FreeShapeButton{
    /// <summary>
	/// 好きな形のボタンを作るフォーム
	/// </summary>
	[System.Drawing.ToolboxBitmap(typeof(FreeShapeForm), "FreeShapeForm.ico")]
    [System.ComponentModel.LicenseProvider(typeof(System.ComponentModel.LicenseProvider))]
	public class FreeShapeForm : System.Windows.Forms.Form
    {
		/// <summary> 
		/// 必要なデザイナ変数です。
		/// </summary>
		private System.ComponentModel.Container components=null;

		/// <summary>
		/// ライセンスチェック用の錠剤コード
		/// </summary>
		private int zyxCode=0;
		
		/// <summary>
		/// ライセンスチェック用のデータ
		/// </summary>
		private long zyxData=0;

		/// <summary>
		/// マウスがクリックされているかどうか
		/// </summary>
		private bool mouseDown=false;
		
		/// <summary>
		/// マウスカーソルの現在位置
		/// </summary>
		private Point mousePoint=new Point(0, 0);

		/// <summary>
		/// マウスがコントロール内部に入っているかどうか
		/// </summary>
		private bool mouseHover=false;

		/// <summary>
		/// 描画しているビットマップ、アニメーション用
		/// </summary>
		private Bitmap currentBmp;

		/// <summary>
		/// イメージを格納する配列
		/// </summary>
		private Bitmap[] bmps=new Bitmap[(int)State.Count];
		
		/// <summary>
		/// リージョンを格納する配列
		/// </summary>
		private Region[] rgns=new Region[(int)State.Count];

		/// <summary>
		/// フォントを格納する配列。
		/// 0はなぜか使いませんが、統一上6要素にしていつでも参照できるように
		/// </summary>
		private Font[] fonts=new Font[(int)State.Count];
		
		/// <summary>
		/// 通常状態のフォント。
		/// 初期値はコントロールのFont
		/// </summary>
		private Font normalFont;
		
		/// <summary>
		/// Fontプロパティを変更したのが私自身ならtrue
		/// </summary>
		private bool fontSetByMyself=false;

		/// <summary>
		/// 各状態の前景色を格納する配列。
		/// 0はなぜか使いませんが、統一上6要素にしていつでも参照できるように
		/// </summary>
		private Color[] foreColors=new Color[(int)State.Count];
		
		/// <summary>
		/// 各状態の背景色を格納する配列。
		/// 0はなぜか使いませんが、統一上6要素にしていつでも参照できるように
		/// </summary>
		private Color[] backColors=new Color[(int)State.Count];
		
		/// <summary>
		/// 通常状態の前景色。
		/// 初期値はコントロールのForeColor。
		/// </summary>
		private Color normalForeColor=Color.Empty;
		
		/// <summary>
		/// 通常状態の背景色。
		/// 初期値はControl.BackColor
		/// </summary>
		private Color normalBackColor=Color.Empty;

		/// <summary>
		/// 前景色を変更したのがこのコンポーネント内部から?
		/// </summary>
		private bool foreColorSetByMyself=false;
		
		/// <summary>
		/// 背景色を変更したのがこのコンポーネント内部から?
		/// </summary>
		private bool backColorSetByMyself=false;

		/// <summary>
		/// DrawStateImageプロパティの値
		/// </summary>
		private DrawStateImage drawStateImage=Dalvafen.FreeShapeButton.DrawStateImage.Always;

		/// <summary>
		/// StateChangedイベントのイベントハンドラ
		/// </summary>
		private StateChangedEventHandler stateChanged;

		/// <summary>
		/// Stateプロパティの値
		/// </summary>
		private State state;

		/// <summary>
		/// FitRegionToStateImageプロパティの値
		/// </summary>
		private bool fitRegionToStateImage;

		/// <summary>
		/// The styles make all painting happen in OnPaint with the background erase skipped, and
		/// drawing go through an off-screen buffer, so the state-driven repaints in OnPaint do not
		/// flicker.
		/// </summary>
		public FreeShapeForm()
		{
			//
			// Windows フォーム デザイナ サポートに必要です。
			//
			InitializeComponent();

			//便利なスタイル指定
			SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint |
				ControlStyles.DoubleBuffer,
				true);
		}

		/// <summary>
		/// 使用されているリソースに後処理を実行します。
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only on an explicit Dispose are the container and the animation released; stopping
			// the animation unhooks OnFrameChanged so the animator no longer calls back into this
			// form.
			if(disposing)
			{
				if(components!=null)
				{
					components.Dispose();
				}
				System.Drawing.ImageAnimator.StopAnimate(currentBmp, new EventHandler(OnFrameChanged));
			}
			base.Dispose(disposing);
		}

		#region Windows フォーム デザイナで生成されたコード 
		/// <summary>
		/// デザイナ サポートに必要なメソッドです。このメソッドの内容を
		/// コード エディタで変更しないでください。
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
		}
		#endregion

		/// <summary>
		/// ライセンスチェック用の錠剤コードを取得・設定します。
		/// CreateControlのときにチェックするので、それまでにセットしてください。
		/// </summary>
		[System.ComponentModel.Browsable(false),
		System.ComponentModel.DefaultValue(0)]
		public int ZyxCode
		{
			get
			{
				return zyxCode;
			}
			set
			{
				zyxCode=value;
			}
		}

		/// <summary>
		/// ライセンスチェック用のデータを取得・設定します。
		/// ZyxCodeプロパティをセットした時刻をセットしてください。
		/// CreateControlのときにチェックするので、それまでにセットしてください。
		/// </summary>
		[System.ComponentModel.Browsable(false),
		System.ComponentModel.DefaultValue(0L)]
		public long ZyxData
		{
			get
			{
				return zyxData;
			}
			set
			{
				zyxData=value;
			}
		}

		/// <summary>
		/// ライセンスを取得し、錠剤コードとデータを適応する。
		/// </summary>
		private void SetValue()
		{
			// Outside design mode this returns at once, so at run time ZyxCode and ZyxData keep
			// whatever was assigned before creation; only the designer generates new values here.
			if (! DesignMode)
			{
				return;
			}
			// The tick count is read once so the exact value passed to Common.GetValue is the one
			// stored in ZyxData, keeping the code and its data paired.
			long ticks=System.DateTime.Now.Ticks;
			int val=Common.GetValue(this, ticks);
			// A zero result clears both values together rather than storing ticks with no matching
			// code.
			if (val==0)
			{
				ZyxCode=0;
				ZyxData=0;
			}
			else
			{
				ZyxCode=val;
				ZyxData=ticks;
			}
		}
		
		/// <summary>
		/// Animationの画像が変わったときのイベントハンドラ。
		/// そのフレームだけを無効化する。
		/// </summary>
		private void OnFrameChanged(object o, System.EventArgs e)
		{
			// Repaints only the current state's region when Common.GetRegion yields one, and
			// otherwise the whole form, so each animation frame redraws as little as possible.
			Region rgn=Common.GetRegion(rgns, State, Region);
			if (rgn==null)
			{
				Invalidate();
			}
			else
			{
				Invalidate(rgn);
			}
		}

		/// <summary>
		/// 画像にフィットシェイプのリージョンを適応する
		/// </summary>
		private void SetRegions()
		{
			// Before creation nothing is built; OnCreateControl calls this again, so images
			// assigned earlier still get regions then.
			if (!Created)
			{
				return;
			}
			Common.SetRegions(ClientRectangle, rgns, bmps);
			//リージョンの位置をスクリーンに合わせる
			Point pt=PointToScreen(new Point(0, 0));
			for (int i=0; i<rgns.Length; i++ )
			{
				if (rgns[i]!=null)
				{
					// Translate changes each Region object in place, and null entries stand for
					// states with no region and are skipped.
					rgns[i].Translate(pt.X-Left, pt.Y-Top);
				}
			}
		}

		/// <summary>
		/// Stateプロパティをセットする
		/// </summary>
		private void SetState()
		{
			// The old value is kept so StateChanged fires only on a real change; since SetState is
			// called only from OnPaint, the event is raised during painting, not in the mouse
			// handler itself.
			State oldState=state;
			state=Common.GetState(Enabled, false, mouseDown, Region,
				ClientRectangle, mousePoint, Focused, false, mouseHover);
			if (state!=oldState)
			{
				OnStateChanged(new StateChangedEventArgs(State));
			}
		}

		/// <summary>
		/// StateChangedイベントのハンドラを追加・削除する
		/// </summary>
		public event StateChangedEventHandler StateChanged
		{
			// Synchronized locks the instance, so concurrent subscribe and unsubscribe calls
			// cannot lose a handler from the delegate.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				stateChanged+=value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				stateChanged-=value;
			}
		}

		/// <summary>
		/// Stateプロパティが変わるときに発生する
		/// </summary>
		protected virtual void OnStateChanged(StateChangedEventArgs se)
		{
			// The delegate is null while nobody is subscribed; a derived class that overrides this
			// must call the base to keep the event raised.
			if(stateChanged!=null)
			{
				stateChanged(this, se);
			}
		}
		
		/// <summary>
		/// 現在の状態を取得する
		/// </summary>
		[System.ComponentModel.Category("Action"),
		System.ComponentModel.Description("現在の状態を取得します。"),
		System.ComponentModel.DefaultValue(State.Normal)]
		public State State
		{
			get
			{
                // Read-only: only SetState changes this, so the value reflects the flags as of the
                // last paint, not the latest mouse event.
                return state;
            }
        }

        /// <summary>
        /// DrawStateImage.
        /// </summary>
        [System.ComponentModel.Category("Appearance"),
        System.ComponentModel.DefaultValue(DrawStateImage.Always),
        System.ComponentModel.Description("状態イメージを描画する状態を示します。")]
        public DrawStateImage DrawStateImage
        {
            get { return drawStateImage; }
            set
            {
                // The value is read as a bit set in OnPaint, one bit per state, so a repaint is
                // needed for the change to show.
                drawStateImage = value;
                Invalidate();
            }
        }

        /// <summary>
        /// FitRegionToStateImage
        /// </summary>
        [System.ComponentModel.Category("Appearance"),
        System.ComponentModel.DefaultValue(false),
        System.ComponentModel.Description("リージョンを状態イメージに合わせるかどうかを示します。")]
		public bool FitRegionToStateImage
		{
			get
			{
				return fitRegionToStateImage;
			}
			set
			{
				// SetValue acts only in design mode; the invalidate lets the next OnPaint apply or
				// remove the window region.
				fitRegionToStateImage=value;
				SetValue();
				Invalidate();
			}
		}

        /// <summary>
        /// FitSizeToStateImage
        /// </summary>
        [System.ComponentModel.Description("サイズを状態イメージに合わせます。"),
        System.ComponentModel.Category("Appearance"),
        System.ComponentModel.DefaultValue(false)]
		public bool FitSizeToStateImage
		{
			get
			{
				// The getter always returns false, matching DefaultValue(false), so the designer
				// never serializes it; the setter works as a one-shot command.
				return false;
			}
			set
			{
				// Setting true after creation resizes the client area to Common.MaxSize of an 8x8
				// base and the bitmaps; before creation, or when false, nothing happens.
				if ( value && Created)
				{
					ClientSize=Common.MaxSize(new Size(8, 8),
						bmps);
				}
			}
		}

		/// <summary>
		/// マウスがクリックされていないときの画像
		/// </summary>
		[System.ComponentModel.DefaultValue((string)null),
		System.ComponentModel.Category("Appearance"),
		System.ComponentModel.Description("通常時に表示されるイメージです。")]
		public Bitmap NormalImage
		{
			get
			{
				return bmps[(int)State.Normal];
			}
			set
			{
				// Storing an image rebuilds the regions (a no-op before creation) and repaints;
				// the other three image setters follow the same steps for their own state.
				bmps[(int)State.Normal]=value;
				SetRegions();
				Invalidate();
			}
		}

		/// <summary>
		/// マウスがクリックされていないが、マウスカーソルがコントロールの上にある?
		/// </summary>
		[System.ComponentModel.Description("マウス通過時に表示されるイメージです。"),
		System.ComponentModel.Category("Appearance"),
		System.ComponentModel.DefaultValue((string)null)]
		public Bitmap HoverImage
		{
			get
			{
				return bmps[(int)State.Hover];
			}
			set
			{
				bmps[(int)State.Hover]=value;
				SetRegions();
				Invalidate();
			}
		}

		/// <summary>
		/// フォーカスがある
		/// </summary>
		[System.ComponentModel.Category("Appearance"),
		System.ComponentModel.Description("アクティブ時に表示されるイメージです。"),
		System.ComponentModel.DefaultValue((string)null)]
		public Bitmap ActiveImage
		{
			get
			{
				return bmps[(int)State.Active];
			}
			set
			{
				bmps[(int)State.Active]=value;
				SetRegions();
				Invalidate();
			}
		}

		/// <summary>
		/// コントロールが無効になっているとき
		/// </summary>
		[System.ComponentModel.Category("Appearance"),
		System.ComponentModel.Description("無効時に表示されるイメージです。"),
		System.ComponentModel.DefaultValue((string)null)]
		public Bitmap DisabledImage
		{
			get
			{
				return bmps[(int)State.Disabled];
			}
			set
			{
				bmps[(int)State.Disabled]=value;
				SetRegions();
				Invalidate();
			}
		}

		/// <summary>
		/// コントロールのフォントを変更する
		/// </summary>
		public override Font Font
		{
			get
			{
				return base.Font;
			}
			set
			{
				// An outside assignment also becomes normalFont, the fallback for states without
				// their own font; OnPaint raises fontSetByMyself before its own assignment so the
				// user's font is not overwritten.
				if (!fontSetByMyself)
				{
					normalFont=value;
				}
				// The flag is cleared on every set, so exactly one assignment after OnPaint raises
				// it counts as internal.
				fontSetByMyself=false;
				base.Font=value;
			}
		}

		/// <summary>
		/// HoverのFontの取得と設定をする
		/// </summary>
		[System.ComponentModel.Description("マウス通過時に表示されるフォントです。"),
		System.ComponentModel.Category("Appearance"),
		System.ComponentModel.DefaultValue((string)null)]
		public Font HoverFont
		{
			get
			{
				return fonts[(int)State.Hover];
			}
			set
			{
				// Takes effect at the next paint, where Common.GetFont picks the font for the
				// current State.
				fonts[(int)State.Hover]=value;
				Invalidate();
			}
		}

		/// <summary>
		/// ActiveのFontの取得と設定をする
		/// </summary>
		[System.ComponentModel.Category("Appearance"),
		System.ComponentModel.Description("アクティブ時に表示されるフォントです。"),
		System.ComponentModel.DefaultValue((string)null)]
		public Font ActiveFont
		{
			get
			{
				return fonts[(int)State.Active];
			}
			set
			{
				fonts[(int)State.Active]=value;
				Invalidate();
			}
		}

		/// <summary>
		/// DisabledのFontの取得と設定をする
		/// </summary>
		[System.ComponentModel.Category("Appearance"),
		System.ComponentModel.Description("無効時に表示されるフォントです。"),
		System.ComponentModel.DefaultValue((string)null)]
		public Font DisabledFont
		{
			get
			{
				return fonts[(int)State.Disabled];
			}
			set
			{
				fonts[(int)State.Disabled]=value;
				Invalidate();
			}
		}

		/// <summary>
		/// コントロールの前景色を取得・設定する
		/// </summary>
		public override Color ForeColor
		{
			get
			{
				return base.ForeColor;
			}
			set
			{
				// Same scheme as Font: outside assignments record normalForeColor, while OnPaint's
				// per-state assignment, flagged beforehand, leaves it untouched.
				if (! foreColorSetByMyself)
				{
					normalForeColor=value;
				}
				foreColorSetByMyself=false;
				base.ForeColor = value;
			}
		}

		/// <summary>
		/// HoverのForeColorの取得と設定をする
		/// </summary>
		[System.ComponentModel.Category("Appearance"),
		System.ComponentModel.Description("マウス通過時に表示される前景色です。")]
		public Color HoverForeColor
		{
			get
			{
				return foreColors[(int)State.Hover];
			}
			set
			{
				foreColors[(int)State.Hover]=value;
				Invalidate();
			}
		}
		
		/// <summary>
		/// プロパティブラウザ上のHoverForeColorプロパティの値を出力するか?
		/// </summary>
		public bool ShouldSerializeHoverForeColor()
		{
			// Color.Empty marks an unset state color; the designer writes the property only when
			// this returns true, and the Reset method returns it to Empty. The other three color
			// pairs below work the same way.
			return foreColors[(int)State.Hover]!=Color.Empty;
		}

		/// <summary>
		/// プロパティブラウザ上のHoverForeColorプロパティの値を削除する
		/// </summary>
		public void ResetHoverForeColor()
		{
			foreColors[(int)State.Hover]=Color.Empty;
		}
		
		/// <summary>
		/// ActiveのForeColorの取得と設定をする
		/// </summary>
		[System.ComponentModel.Category("Appearance"),
		System.ComponentModel.Description("アクティブ時に表示される前景色です。")]
		public Color ActiveForeColor
		{
			get
			{
				return foreColors[(int)State.Active];
			}
			set
			{
				foreColors[(int)State.Active]=value;
				Invalidate();
			}
		}

		/// <summary>
		/// プロパティブラウザ上のActiveForeColorプロパティの値を出力するか?
		/// </summary>
		public bool ShouldSerializeActiveForeColor()
		{
			return foreColors[(int)State.Active]!=Color.Empty;
		}

		/// <summary>
		/// プロパティブラウザ上のActiveForeColorプロパティの値を削除する
		/// </summary>
		public void ResetActiveForeColor()
		{
			foreColors[(int)State.Active]=Color.Empty;
		}

		/// <summary>
		/// コントロールの背景色を取得・設定する
		/// </summary>
		public override Color BackColor
		{
			get
			{
				return base.BackColor;
			}
			set
			{
				// Same scheme as ForeColor, recording normalBackColor only for assignments not
				// made by OnPaint.
				if (! backColorSetByMyself)
				{
					normalBackColor=value;
				}
				backColorSetByMyself=false;
				base.BackColor = value;
			}
		}

		/// <summary>
		/// HoverのBackColorの取得と設定をする
		/// </summary>
		[System.ComponentModel.Category("Appearance"),
		System.ComponentModel.Description("マウス通過時に表示される背景色です。")]
		public Color HoverBackColor
		{
			get
			{
				return backColors[(int)State.Hover];
			}
			set
			{
				backColors[(int)State.Hover]=value;
				Invalidate();
			}
		}

		/// <summary>
		/// プロパティブラウザ上のHoverBackColorプロパティの値を出力するか?
		/// </summary>
		public bool ShouldSerializeHoverBackColor()
		{
			return backColors[(int)State.Hover]!=Color.Empty;
		}

		/// <summary>
		/// プロパティブラウザ上のHoverBackColorプロパティの値を削除する
		/// </summary>
		public void ResetHoverBackColor()
		{
			backColors[(int)State.Hover]=Color.Empty;
		}

		/// <summary>
		/// ActiveのBackColorの取得と設定をする
		/// </summary>
		[System.ComponentModel.Category("Appearance"),
		System.ComponentModel.Description("アクティブ時に表示される背景色です。")]
		public Color ActiveBackColor
		{
			get
			{
				return backColors[(int)State.Active];
			}
			set
			{
				backColors[(int)State.Active]=value;
				Invalidate();
			}
		}

		/// <summary>
		/// プロパティブラウザ上のActiveBackColorプロパティの値を出力するか?
		/// </summary>
		public bool ShouldSerializeActiveBackColor()
		{
			return backColors[(int)State.Active]!=Color.Empty;
		}

		/// <summary>
		/// プロパティブラウザ上のActiveBackColorプロパティの値を削除する
		/// </summary>
		public void ResetActiveBackColor()
		{
			backColors[(int)State.Active]=Color.Empty;
		}

		/// <summary>
		/// コントロールの作成時
		/// </summary>
		protected override void OnCreateControl()
		{
			// The license values are set and verified before anything else is prepared for the
			// created control.
			SetValue();
			Common.VerifyValue(this, ZyxCode, ZyxData, DesignMode);

			// Snapshots the current font and colors as the normal-state fallbacks, replacing
			// anything the setters recorded earlier.
			normalFont=Font;
			normalForeColor=ForeColor;
			normalBackColor=BackColor;
			
			// Regions are built here because SetRegions does nothing until the control counts as
			// created.
			SetRegions();

			base.OnCreateControl();
		}
		
		/// <summary>
		/// コントロールのサイズ変更時
		/// </summary>
		protected override void OnSizeChanged(System.EventArgs e)
		{
			// Regions depend on ClientRectangle, so each size change rebuilds and re-translates
			// them.
			SetValue();
			SetRegions();
			base.OnSizeChanged (e);
		}
		
		/// <summary>
		/// マウスボタンが押されたとき
		/// </summary>
		protected override void OnMouseDown(MouseEventArgs me)
		{
			// Only the left button counts as a press; the invalidate makes OnPaint recompute the
			// State as pressed.
			if (Created && me.Button==MouseButtons.Left)
			{
				mouseDown=true;
				Invalidate();
			}
			base.OnMouseDown (me);
		}
		
		/// <summary>
		/// マウスボタンが離されたとき
		/// </summary>
		protected override void OnMouseUp(MouseEventArgs me)
		{
			if (Created && me.Button==MouseButtons.Left)
			{
				mouseDown=false;
				Invalidate();
			}
			base.OnMouseUp (me);
		}

		/// <summary>
		/// マウスカーソルが移動したとき
		/// </summary>
		protected override void OnMouseMove(MouseEventArgs me)
		{
			// 座標を保存
			if (Created)
			{
				// The point is in client coordinates. A repaint is requested only when it crosses
				// the client rectangle's edge: with a 100x50 client area, moving from (99,10) to
				// (101,10) invalidates, but moving within it does not.
				if (!FitRegionToStateImage)
				{
					bool old=ClientRectangle.Contains(mousePoint);
					mousePoint.X=me.X;
					mousePoint.Y=me.Y;
					if (old != ClientRectangle.Contains(mousePoint))
					{
						Invalidate();
					}
				}
				else if (Region!=null)
				{
					// When fitting to the state image, crossing the window region's edge decides
					// the repaint instead; with fitting on but no Region set, mousePoint is left
					// unchanged.
					bool old=Region.IsVisible(mousePoint);
					mousePoint.X=me.X;
					mousePoint.Y=me.Y;
					if (old != Region.IsVisible(mousePoint))
					{
						Invalidate();
					}
				}
			}
			base.OnMouseMove (me);
		}
		
		/// <summary>
		/// マウスカーソルがコントロール内に入ったとき
		/// </summary>
		protected override void OnMouseEnter(System.EventArgs e)
		{
			if (Created)
			{
				// Enter and Leave toggle the hover flag that Common.GetState reads at the next
				// paint.
				mouseHover=true;
				Invalidate();
			}
			base.OnMouseEnter (e);
		}
		
		/// <summary>
		/// マウスカーソルがコントロールから離れたとき
		/// </summary>
		protected override void OnMouseLeave(System.EventArgs e)
		{
			if (Created)
			{
				mouseHover=false;
				Invalidate();
			}
			base.OnMouseLeave (e);
		}
		
		/// <summary>
		/// コントロールの描画時
		/// </summary>
		protected override void OnPaint(PaintEventArgs pe)
		{
			// The State is recomputed first so the font, colors and bitmap below all match the
			// latest flags; before creation only the base painting runs.
			SetState();
			if (!Created)
			{
				base.OnPaint(pe);
				return;
			}

			//フォントをセット
			Font font=Common.GetFont(fonts, State, Font, normalFont);
			// Font has no equality operator, so this compares references, and the property is
			// reassigned only when Common.GetFont returns a different object.
			if (font!=Font)
			{
				fontSetByMyself=true;
				Font=font;
			}
			Color color=Common.GetColor(foreColors, State,
				ForeColor, normalForeColor);
			// Color comparison is by value; the flag is raised before assignment so the ForeColor
			// setter keeps normalForeColor.
			if (color!=ForeColor)
			{
				foreColorSetByMyself=true;
				ForeColor=color;
			}
			color=Common.GetColor(backColors, State,
				BackColor, normalBackColor);
			if (color!=BackColor)
			{
				backColorSetByMyself=true;
				BackColor=color;
			}
			base.OnPaint(pe);//コントロールの内容を描画を行う(BaseのOnPaint)

			// Without a normal image the form keeps only the base painting: no region change, no
			// background fill and no image.
			if (NormalImage==null)
			{
				return;
			}
			
			//ビットマップを決める
			Bitmap bmp=Common.GetBitmap(bmps, State, currentBmp);
			// The old bitmap's animation is stopped before switching, and the new one is animated
			// only if ImageAnimator says it can be, with OnFrameChanged repainting each new frame.
			if (bmp!=currentBmp)
			{
				//ビットマップが変わったとき
				System.Drawing.ImageAnimator.StopAnimate(currentBmp, new EventHandler(OnFrameChanged));
				currentBmp=bmp;
				if (System.Drawing.ImageAnimator.CanAnimate(currentBmp))
				{
					System.Drawing.ImageAnimator.Animate(currentBmp, new EventHandler(OnFrameChanged));
				}
			}
			// Advances animated images to their current frame, so DrawImage below draws the right
			// frame.
			System.Drawing.ImageAnimator.UpdateFrames();
			
			//FitRegionToStateImageがtrueのときだけ
			if (!DesignMode && FitRegionToStateImage)
			{
				// A clone is assigned, so the region the form holds is a separate object from the
				// entry kept in rgns. It is assigned only when the shape differs, since a new
				// Region redraws the form.
				Region rgn=Common.GetRegion(rgns, State, Region);
				if (Region==null || !rgn.Equals(Region, pe.Graphics))
				{
					Region=rgn.Clone();
				}
			}
			else if (Region!=null)
			{
				// Clearing the region restores the rectangular window when fitting is off or in
				// design mode.
				Region=null;
			}
			
			//BackColorで背景を塗る
			using (SolidBrush brush=new SolidBrush(BackColor))
			{
				// Uses the state's BackColor just applied above and covers the whole client area.
				pe.Graphics.FillRectangle(brush, ClientRectangle);
			}

			//BackgroundImageを背景に敷く
			if (BackgroundImage!=null)
			{
				// The TextureBrush tiles the background image across the client area on top of the
				// solid fill.
				using (TextureBrush brush=new TextureBrush(BackgroundImage))
				{
					pe.Graphics.FillRectangle(brush, ClientRectangle);
				}
			}
				
			//イメージを描画
			if (((int)DrawStateImage>>(int)State&1)==1)
			{
				// A disabled form without its own DisabledImage gets the normal image drawn grayed
				// at the origin on BackColor.
				if (!Enabled && bmps[(int)State.Disabled]==null)
				{
					ControlPaint.DrawImageDisabled(pe.Graphics, bmps[(int)State.Normal],
						0, 0, BackColor);
				}
				else
				{
					// Otherwise the current state's bitmap is drawn at the origin at its own size,
					// without scaling.
					pe.Graphics.DrawImage(currentBmp,
						0, 0, currentBmp.Width, currentBmp.Height);
				}
			}
		}
	}
}
