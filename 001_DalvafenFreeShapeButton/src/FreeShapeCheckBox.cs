/*
 * Draws a check box whose look comes from per-state bitmaps, fonts and colours, with one bitmap
 * set each for the unchecked, checked and indeterminate check states. Key and mouse handlers only
 * record flags and the pointer position and request repaints. Each OnPaint calls SetState, which
 * asks Common.GetState for the current State and raises StateChanged when it differs. OnPaint then
 * swaps in that state's font and colours through the base properties, picks and animates the state
 * bitmap, and draws background, Image, bitmap and text. Regions built from the bitmaps by
 * Common.SetRegions bound repaints of animation frames and, in button appearance with
 * FitRegionToStateImage, become the control's Region.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.Runtime.CompilerServices;

namespace Dalvafen.FreeShapeButton
{
	/// <summary>
	/// 自由な形のチェックボックスです。
	/// </summary>
	[
	ToolboxBitmap( typeof( FreeShapeCheckBox ), "FreeShapeCheckBox.ico" ),
	LicenseProvider( typeof( LicenseProvider ) )
	]
	public class FreeShapeCheckBox : CheckBox
	{
		/// <summary>
		/// The three bitmap arrays hold one image per State value, indexed by (int)State. OnPaint
		/// and OnFrameChanged pick one array from Checked, ThreeState and CheckState, then take the
		/// slot for the current State.
		/// </summary>
		readonly Bitmap[]	bmpsUnchecked		= new Bitmap[ (int)State.Count ];	//オフ状態の状態イメージ
		readonly Bitmap[]	bmpsChecked			= new Bitmap[ (int)State.Count ];	//オン状態の状態イメージ
		readonly Bitmap[]	bmpsIndeterminate	= new Bitmap[ (int)State.Count ];	//不確定状態の状態イメージ

		/// <summary>
		/// Each region array matches its bitmap array slot for slot. Common.SetRegions fills them
		/// from the bitmaps and the client rectangle, so they must be rebuilt whenever a bitmap or
		/// the size changes.
		/// </summary>
		readonly Region[]	rgnsUnchecked		= new Region[ (int)State.Count ];	//オフ状態の状態リージョン
		readonly Region[]	rgnsChecked			= new Region[ (int)State.Count ];	//オン状態の状態リージョン
		readonly Region[]	rgnsIndeterminate	= new Region[ (int)State.Count ];	//不確定状態の状態リージョン

		/// <summary>
		/// Per-state font and colour slots, indexed by (int)State. The Normal slots are not set by
		/// any property here: the normal values live in normalFont, normalForeColor and
		/// normalBackColor and are passed to Common.GetFont and Common.GetColor alongside the
		/// arrays. Colour slots start as Color.Empty, which the ShouldSerialize and Reset methods
		/// treat as unset.
		/// </summary>
		readonly Font[]		fonts				= new Font[ (int)State.Count ];	//状態フォント
		readonly Color[]	foreColors			= new Color[ (int)State.Count ];	//状態前景色
		readonly Color[]	backColors			= new Color[ (int)State.Count ];	//状態背景色

		/// <summary>
		/// Last pointer position in client coordinates, kept by OnMouseMove and passed to
		/// Common.GetState.
		/// </summary>
		private Point		mousePoint			= new Point( 0, 0 );//現在のマウス座標

		private Container		components;
		/// <summary>
		/// ZyxCode and ZyxData are written together by SetValue and read by Common.VerifyValue in
		/// OnCreateControl.
		/// </summary>
		private int				zyxCode;
		private long			zyxData;
		/// <summary>
		/// spacePressed and mouseDown are set and cleared by the key and mouse handlers, cleared by
		/// SetState when focus is lost, and fed to Common.GetState.
		/// </summary>
		private	bool			spacePressed;						//スペースキーが押されているかどうかを示す値
		private bool			mouseDown;							//マウス左ボタンが押されているかどうかを示す値
		/// <summary>
		/// Set on mouse enter and cleared on mouse leave; one of the inputs to Common.GetState.
		/// </summary>
		private bool			mouseHover;							//マウスが通過しているかどうかを示す値
		/// <summary>
		/// The bitmap drawn by the last paint. While it can animate it is registered with
		/// ImageAnimator, so it must be unregistered before being replaced and on dispose.
		/// </summary>
		private Bitmap			currentBmp;							//現在の状態イメージ
		/// <summary>
		/// Captured from the properties in OnCreateControl and updated afterwards only by user
		/// assignments to Font, ForeColor and BackColor, so they survive the per-state values
		/// OnPaint writes into those properties.
		/// </summary>
		private Font			normalFont;							//通常時のフォント
		private Color			normalForeColor			= Color.Empty;
		private Color			normalBackColor			= Color.Empty;
		/// <summary>
		/// Set by OnPaint just before it writes a state value into Font, ForeColor or BackColor, so
		/// the setter does not take that value as the new normal one; the setter clears the flag
		/// again on every call.
		/// </summary>
		private	bool			fontSetByMyself;
		private bool			foreColorSetByMyself;
		private bool			backColorSetByMyself;
		/// <summary>
		/// Read by OnPaint in button appearance as a bit mask over State values.
		/// </summary>
		private DrawStateImage	drawStateImage			= DrawStateImage.Always;
		/// <summary>
		/// Backing delegate for StateChanged; null while nobody is subscribed.
		/// </summary>
		private	StateChangedEventHandler	stateChanged;
		/// <summary>
		/// State computed by the last SetState call.
		/// </summary>
		private	State					state;

		private bool			fitRegionToStateImage;

		/// <summary>
		/// 自由な形のチェックボックスを初期化します。
		/// </summary>
		public FreeShapeCheckBox()
		{
			//このメソッドはデザイナ サポートに必要です。
			InitializeComponent();
		}
		/// <summary>
		/// 使用中のリソースをすべてクリーンアップします。
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// components is the container built in InitializeComponent.
			if( disposing && components != null )
				components.Dispose();
			// Unregisters the current bitmap so ImageAnimator stops calling OnFrameChanged on this
			// control.
			if( disposing )
				ImageAnimator.StopAnimate( currentBmp, new EventHandler( OnFrameChanged ) );
			base.Dispose( disposing );
		}
		#region コンポーネント デザイナで生成されたコード

		/// <summary>
		/// デザイナ サポートに必要なメソッドです。このメソッドの内容を
		/// コード エディタで変更しないでください。
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
		}
		#endregion
		#region ZyxCode と ZyxData
		/// <summary>
		/// このコンポーネントの復元用のキーを取得または設定します。
		/// </summary>
		[
		Browsable( false ),
		DefaultValue( 0 )
		]
		public int ZyxCode
		{
			get
			{
				return zyxCode;
			}
			set
			{
				zyxCode = value;
			}
		}
		/// <summary>
		/// ZyxCode で使われる値を取得または設定します。
		/// </summary>
		[
		Browsable( false ),
		DefaultValue( (long)0 )
		]
		public long ZyxData
		{
			get
			{
				return zyxData;
			}
			set
			{
				zyxData = value;
			}
		}
		/// <summary>
		/// Acts only in design mode. It derives a code from the current tick count with
		/// Common.GetValue and stores it together with the ticks it was made from; a zero code
		/// clears both properties instead, so code and data are never left from different calls.
		/// Called from OnCreateControl and OnSizeChanged, so every creation and resize in the
		/// designer renews the pair.
		/// </summary>
		void SetValue()
		{
			if( DesignMode )
			{
				//前値をそのまま使うのはセーフではない
				long newdata = DateTime.Now.Ticks;
				int newcode = Common.GetValue( this, newdata );

				if( newcode == 0 )
				{
					ZyxCode = 0;
					ZyxData = 0;
				}
				else
				{
					ZyxCode = newcode;
					ZyxData = newdata;
				}
			}
		}
		#endregion
		#region イベント処理
		/// <summary>
		/// ImageAnimator calls this when an animated bitmap advances a frame. It repaints only the
		/// region for the current State, or the whole control when Common.GetRegion returns null.
		/// </summary>
		void OnFrameChanged( object o, EventArgs e )
		{
			// Same choice as in OnPaint: for example Checked with ThreeState and CheckState
			// Indeterminate gives rgnsIndeterminate, Checked without ThreeState gives rgnsChecked,
			// and unchecked gives rgnsUnchecked.
			Region[] rgns = Checked ? ( ThreeState && CheckState == CheckState.Indeterminate ? rgnsIndeterminate : rgnsChecked ) : rgnsUnchecked;
			Region uprgn = Common.GetRegion( rgns, State, Region );
			if( uprgn == null )
				Invalidate();
			else
				Invalidate( uprgn );
		}
		/// <summary>
		/// Does nothing until the handle exists; OnCreateControl calls it once creation is under
		/// way, so images assigned earlier get their regions then. All three arrays are rebuilt on
		/// every call.
		/// </summary>
		void SetRegions()
		{
			if( Created )
			{
				Common.SetRegions( ClientRectangle, rgnsUnchecked,		bmpsUnchecked );
				Common.SetRegions( ClientRectangle, rgnsChecked,		bmpsChecked );
				Common.SetRegions( ClientRectangle, rgnsIndeterminate,	bmpsIndeterminate );
			}
		}
		/// <summary>
		/// Runs at the start of every OnPaint, so State and the StateChanged event only change when
		/// the control repaints; that is why the input handlers call Invalidate.
		/// </summary>
		void SetState()
		{
			// Without focus a key or button released elsewhere may never reach this control, so
			// both pressed flags are dropped here.
			if( !Focused )
			{
				spacePressed	= false;
				mouseDown		= false;
			}

			State oldstate = state;
			// Region is null unless OnPaint has fitted it to a state image, so Common.GetState
			// sees the shape only in that mode.
			state = Common.GetState( Enabled, spacePressed, mouseDown, Region, ClientRectangle, mousePoint, Focused, IsDefault, mouseHover );
			// The field is updated before the event fires, so a handler reading State sees the new
			// value.
			if( state != oldstate )
				OnStateChanged( new StateChangedEventArgs( State ) );
		}
		#region StateChangedイベント

		/// <summary>
		/// 状態が変わった時に起こるイベントです。
		/// </summary>
		public event StateChangedEventHandler StateChanged
		{
			// Synchronized locks on this instance, so concurrent add and remove calls cannot lose
			// a subscriber.
			[MethodImpl( MethodImplOptions.Synchronized )]
			add
			{
				stateChanged += value;
			}
			[MethodImpl( MethodImplOptions.Synchronized )]
			remove
			{
				stateChanged -= value;
			}
		}
		/// <summary>
		/// StateChanged イベントのイベント ハンドラに渡される StateChangedEventArgs オブジェクトを作成します。
		/// </summary>
		protected virtual void OnStateChanged( StateChangedEventArgs se )
		{
			// The null check skips raising when no handler is attached.
			if( stateChanged != null )
				stateChanged( this, se );
		}
		#endregion
		#endregion

		#region プロパティ

		/// <summary>
		/// 現在の状態を取得します。
		/// </summary>
		[
		Category( "Action" ),
		Description( "現在の状態を取得します。" ),
		DefaultValue( State.Normal ),
		]
		public State State
		{
			get
			{
				return state;
			}
		}
		/// <summary>
		/// 状態イメージを描画する状態を示します。
		/// </summary>
		[
		Category( "Appearance" ),
		Description( "状態イメージを描画する状態を示します。" ),
		DefaultValue( DrawStateImage.Always )
		]
		public DrawStateImage DrawStateImage
		{
			get
			{
				return drawStateImage;
			}
			set
			{
				// OnPaint reads this value on each paint, so a repaint is enough to apply it.
				drawStateImage = value;
				Invalidate();
			}
		}

		/// <summary>
		/// リージョンを状態イメージに合わせるかどうかを示します。
		/// </summary>
		[Category( "Appearance" ), Description( "リージョンを状態イメージに合わせるかどうかを示します。" ), DefaultValue( false )]
		public bool FitRegionToStateImage
		{
			get
			{
				return fitRegionToStateImage;
			}
			set
			{
				// The Region itself is assigned or cleared by the next OnPaint, not here.
				fitRegionToStateImage = value;
				Invalidate();
			}
		}
		/// <summary>
		/// サイズを状態イメージに合わせます。
		/// </summary>
		[
		Category( "Appearance" ),
		Description( "サイズを状態イメージに合わせます。" ),
		DefaultValue( false )
		]
		public bool FitSizeToStateImage
		{
			// The getter returns false, equal to the DefaultValue, so the designer stores nothing;
			// setting true acts as a one-time command.
			get
			{
				return false;
			}
			set
			{
				// Ignored before the handle exists and when set to false.
				if( value && Created )
				{
					// Each call takes the previous result as its starting size, so the final Size
					// is built from 8x8 and all three bitmap arrays in turn by Common.MaxSize.
					Size = Common.MaxSize( new Size( 8, 8 ), bmpsUnchecked );
					Size = Common.MaxSize( Size, bmpsChecked );
					Size = Common.MaxSize( Size, bmpsIndeterminate );
				}
			}
		}
		/// <summary>
		/// オフ状態、通常時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オフ状態で通常時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap NormalUncheckedImage
		{
			get
			{
				return bmpsUnchecked[ (int)State.Normal ];
			}
			set
			{
				// Every image setter follows this pattern: store the slot, rebuild all region
				// arrays through SetRegions, which does nothing before creation, then repaint.
				bmpsUnchecked[ (int)State.Normal ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// オフ状態、マウス通過時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オフ状態でマウス通過時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap HoverUncheckedImage
		{
			get
			{
				return bmpsUnchecked[ (int)State.Hover ];
			}
			set
			{
				bmpsUnchecked[ (int)State.Hover ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// オフ状態、アクティブ時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オフ状態でアクティブ時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap ActiveUncheckedImage
		{
			get
			{
				return bmpsUnchecked[ (int)State.Active ];
			}
			set
			{
				bmpsUnchecked[ (int)State.Active ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// オフ状態、無効時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オフ状態で無効時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap DisabledUncheckedImage
		{
			get
			{
				return bmpsUnchecked[ (int)State.Disabled ];
			}
			set
			{
				bmpsUnchecked[ (int)State.Disabled ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// オフ状態、フォーカス時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オフ状態でフォーカス時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap FocusedUncheckedImage
		{
			get
			{
				return bmpsUnchecked[ (int)State.Focused ];
			}
			set
			{
				bmpsUnchecked[ (int)State.Focused ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// オン状態、通常時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オン状態で通常時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap NormalCheckedImage
		{
			get
			{
				return bmpsChecked[ (int)State.Normal ];
			}
			set
			{
				bmpsChecked[ (int)State.Normal ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// オン状態、マウス通過時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オン状態でマウス通過時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap HoverCheckedImage
		{
			get
			{
				return bmpsChecked[ (int)State.Hover ];
			}
			set
			{
				bmpsChecked[ (int)State.Hover ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// オン状態、アクティブ時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オン状態でアクティブ時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap ActiveCheckedImage
		{
			get
			{
				return bmpsChecked[ (int)State.Active ];
			}
			set
			{
				bmpsChecked[ (int)State.Active ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// オン状態、無効時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オン状態で無効時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap DisabledCheckedImage
		{
			get
			{
				return bmpsChecked[ (int)State.Disabled ];
			}
			set
			{
				bmpsChecked[ (int)State.Disabled ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// オン状態、フォーカス時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "オン状態でフォーカス時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap FocusedCheckedImage
		{
			get
			{
				return bmpsChecked[ (int)State.Focused ];
			}
			set
			{
				bmpsChecked[ (int)State.Focused ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// 不確定状態、通常時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "不確定状態で通常時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap NormalIndeterminateImage
		{
			get
			{
				return bmpsIndeterminate[ (int)State.Normal ];
			}
			set
			{
				bmpsIndeterminate[ (int)State.Normal ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// 不確定状態、マウス通過時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "不確定状態でマウス通過時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap HoverIndeterminateImage
		{
			get
			{
				return bmpsIndeterminate[ (int)State.Hover ];
			}
			set
			{
				bmpsIndeterminate[ (int)State.Hover ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// 不確定状態、アクティブ時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "不確定状態でアクティブ時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap ActiveIndeterminateImage
		{
			get
			{
				return bmpsIndeterminate[ (int)State.Active ];
			}
			set
			{
				bmpsIndeterminate[ (int)State.Active ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// 不確定状態、無効時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "不確定状態で無効時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap DisabledIndeterminateImage
		{
			get
			{
				return bmpsIndeterminate[ (int)State.Disabled ];
			}
			set
			{
				bmpsIndeterminate[ (int)State.Disabled ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// 不確定状態、フォーカス時の状態イメージを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "不確定状態でフォーカス時に表示されるイメージです。" ), DefaultValue( (Bitmap)null )]
		public Bitmap FocusedIndeterminateImage
		{
			get
			{
				return bmpsIndeterminate[ (int)State.Focused ];
			}
			set
			{
				bmpsIndeterminate[ (int)State.Focused ] = value;
				SetRegions();
				Invalidate();
			}
		}
		/// <summary>
		/// 通常時のフォントを取得または設定します。
		/// </summary>
		public override Font Font
		{
			get
			{
				return base.Font;
			}
			set
			{
				// User assignments update normalFont; a font written by OnPaint for a state
				// arrives with fontSetByMyself true and leaves normalFont alone. For example,
				// after OnPaint applies HoverFont, normalFont still holds the user's font to fall
				// back to when the pointer leaves.
				if( !fontSetByMyself )
					normalFont = value;
				fontSetByMyself = false;
				base.Font = value;
			}
		}
		/// <summary>
		/// マウス通過時のフォントを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "マウス通過時に表示されるフォントです。" ), DefaultValue( (Font)null )]
		public Font HoverFont
		{
			get
			{
				return fonts[ (int)State.Hover ];
			}
			set
			{
				// A null slot is the default for every state font; repainting lets OnPaint pick
				// the new value.
				fonts[ (int)State.Hover ] = value;
				Invalidate();
			}
		}
		/// <summary>
		/// アクティブ時のフォントを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "アクティブ時に表示されるフォントです。" ), DefaultValue( (Font)null )]
		public Font ActiveFont
		{
			get
			{
				return fonts[ (int)State.Active ];
			}
			set
			{
				fonts[ (int)State.Active ] = value;
				Invalidate();
			}
		}
		/// <summary>
		/// 無効時のフォントを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "無効時に表示されるフォントです。" ), DefaultValue( (Font)null )]
		public Font DisabledFont
		{
			get
			{
				return fonts[ (int)State.Disabled ];
			}
			set
			{
				fonts[ (int)State.Disabled ] = value;
				Invalidate();
			}
		}
		/// <summary>
		/// フォーカス時のフォントを取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "フォーカス時に表示されるフォントです。" ), DefaultValue( (Font)null )]
		public Font FocusedFont
		{
			get
			{
				return fonts[ (int)State.Focused ];
			}
			set
			{
				fonts[ (int)State.Focused ] = value;
				Invalidate();
			}
		}
		/// <summary>
		/// 通常時の前景色を取得または設定します。
		/// </summary>
		public override Color ForeColor
		{
			get
			{
				return base.ForeColor;
			}
			set
			{
				// Same rule as the Font setter: only user assignments change normalForeColor.
				if( !foreColorSetByMyself )
					normalForeColor = value;
				foreColorSetByMyself = false;
				base.ForeColor = value;
			}
		}
		/// <summary>
		/// マウス通過時の前景色を取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "マウス通過時に表示される前景色です。" )]
		public Color HoverForeColor
		{
			get
			{
				return foreColors[ (int)State.Hover ];
			}
			set
			{
				foreColors[ (int)State.Hover ] = value;
				Invalidate();
			}
		}
		/// <summary>
		///	HoverForeColor をシリアル化する必要があるかどうかを示します（デザイナで扱うためのメソッド）。
		/// </summary>
		public bool ShouldSerializeHoverForeColor()
		{
			// The designer writes HoverForeColor only when it is not Color.Empty;
			// ResetHoverForeColor puts the slot back to that unset value. The other colour
			// ShouldSerialize and Reset pairs work the same way.
			return foreColors[ (int)State.Hover ] != Color.Empty;
		}
		/// <summary>
		/// HoverForeColor を既定値にリセットします（デザイナで扱うためのメソッド）。
		/// </summary>
		public void ResetHoverForeColor()
		{
			foreColors[ (int)State.Hover ] = Color.Empty;
		}
		/// <summary>
		/// アクティブ時の前景色を取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "アクティブ時に表示される前景色です。" )]
		public Color ActiveForeColor
		{
			get
			{
				return foreColors[ (int)State.Active ];
			}
			set
			{
				foreColors[ (int)State.Active ] = value;
				Invalidate();
			}
		}
		/// <summary>
		///	ActiveForeColor をシリアル化する必要があるかどうかを示します（デザイナで扱うためのメソッド）。
		/// </summary>
		public bool ShouldSerializeActiveForeColor()
		{
			return foreColors[ (int)State.Active ] != Color.Empty;
		}
		/// <summary>
		/// ActiveForeColor を既定値にリセットします（デザイナで扱うためのメソッド）。
		/// </summary>
		public void ResetActiveForeColor()
		{
			foreColors[ (int)State.Active ] = Color.Empty;
		}
		/// <summary>
		/// フォーカス時の前景色を取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "フォーカス時に表示される前景色です。" )]
		public Color FocusedForeColor
		{
			get
			{
				return foreColors[ (int)State.Focused ];
			}
			set
			{
				foreColors[ (int)State.Focused ] = value;
				Invalidate();
			}
		}
		/// <summary>
		///	FocusedForeColor をシリアル化する必要があるかどうかを示します（デザイナで扱うためのメソッド）。
		/// </summary>
		public bool ShouldSerializeFocusedForeColor()
		{
			return foreColors[ (int)State.Focused ] != Color.Empty;
		}
		/// <summary>
		/// FocusedForeColor を既定値にリセットします（デザイナで扱うためのメソッド）。
		/// </summary>
		public void ResetFocusedForeColor()
		{
			foreColors[ (int)State.Focused ] = Color.Empty;
		}
		/// <summary>
		/// 通常時の背景色を取得または設定します。
		/// </summary>
		public override Color BackColor
		{
			get
			{
				return base.BackColor;
			}
			set
			{
				// Same rule as the Font setter: only user assignments change normalBackColor.
				if( !backColorSetByMyself )
					normalBackColor = value;
				backColorSetByMyself = false;
				base.BackColor = value;
			}
		}
		/// <summary>
		/// マウス通過時の背景色を取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "マウス通過時に表示される背景色です。" )]
		public Color HoverBackColor
		{
			get
			{
				return backColors[ (int)State.Hover ];
			}
			set
			{
				backColors[ (int)State.Hover ] = value;
				Invalidate();
			}
		}
		/// <summary>
		///	HoverBackColor をシリアル化する必要があるかどうかを示します（デザイナで扱うためのメソッド）。
		/// </summary>
		public bool ShouldSerializeHoverBackColor()
		{
			return backColors[ (int)State.Hover ] != Color.Empty;
		}
		/// <summary>
		/// HoverBackColor を既定値にリセットします（デザイナで扱うためのメソッド）。
		/// </summary>
		public void ResetHoverBackColor()
		{
			backColors[ (int)State.Hover ] = Color.Empty;
		}
		/// <summary>
		/// アクティブ時の背景色を取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "アクティブ時に表示される背景色です。" )]
		public Color ActiveBackColor
		{
			get
			{
				return backColors[ (int)State.Active ];
			}
			set
			{
				backColors[ (int)State.Active ] = value;
				Invalidate();
			}
		}
		/// <summary>
		///	ActiveBackColor をシリアル化する必要があるかどうかを示します（デザイナで扱うためのメソッド）。
		/// </summary>
		public bool ShouldSerializeActiveBackColor()
		{
			return backColors[ (int)State.Active ] != Color.Empty;
		}
		/// <summary>
		/// ActiveBackColor を既定値にリセットします（デザイナで扱うためのメソッド）。
		/// </summary>
		public void ResetActiveBackColor()
		{
			backColors[ (int)State.Active ] = Color.Empty;
		}
		/// <summary>
		/// フォーカス時の背景色を取得または設定します。
		/// </summary>
		[Category( "Appearance" ), Description( "フォーカス時に表示される背景色です。" )]
		public Color FocusedBackColor
		{
			get
			{
				return backColors[ (int)State.Focused ];
			}
			set
			{
				backColors[ (int)State.Focused ] = value;
				Invalidate();
			}
		}
		/// <summary>
		///	FocusedBackColor をシリアル化する必要があるかどうかを示します（デザイナで扱うためのメソッド）。
		/// </summary>
		public bool ShouldSerializeFocusedBackColor()
		{
			return backColors[ (int)State.Focused ] != Color.Empty;
		}
		/// <summary>
		/// FocusedBackColor を既定値にリセットします（デザイナで扱うためのメソッド）。
		/// </summary>
		public void ResetFocusedBackColor()
		{
			backColors[ (int)State.Focused ] = Color.Empty;
		}
		#endregion
		#region 内部メソッド
		/// <summary>
		/// ハンドルを作成します。
		/// </summary>
		protected override void OnCreateControl()
		{
			// SetValue runs first so the ZyxCode and ZyxData that Common.VerifyValue checks below
			// come from this creation.
			SetValue();

			//プロパティから直接とる規定値を初期化する
			normalFont			= Font;
			// The fields are assigned directly rather than through the setters, taking whatever
			// values the properties hold at creation, inherited ones included.
			normalForeColor		= ForeColor;
			normalBackColor		= BackColor;

			// Builds regions for images assigned before the handle existed.
			SetRegions();

			Common.VerifyValue( this, ZyxCode, ZyxData, DesignMode );
			base.OnCreateControl();
		}
		/// <summary>
		/// コントロールのサイズが変更されたときのイベントに応答します。
		/// </summary>
		protected override void OnSizeChanged( EventArgs e )
		{
			// Regions depend on ClientRectangle, so a resize must rebuild them.
			SetValue();
			SetRegions();
			base.OnSizeChanged( e );
		}
		/// <summary>
		/// キーが押されたことを検出するイベントに応答します。
		/// </summary>
		protected override void OnKeyDown( System.Windows.Forms.KeyEventArgs ke )
		{
			if( Created )
			{
				// KeyData must equal Space exactly, so Space with Shift or Ctrl does not set the
				// flag; OnKeyUp tests KeyCode, so releasing Space clears it whatever modifiers are
				// held.
				if( ke.KeyData == Keys.Space )
					spacePressed = true;
			}
			base.OnKeyDown( ke );
		}
		/// <summary>
		/// キーが解放されたことを検出するイベントに応答します。
		/// </summary>
		protected override void OnKeyUp( System.Windows.Forms.KeyEventArgs ke )
		{
			if( Created )
			{
				if( ke.KeyCode == Keys.Space )
				{
					spacePressed	= false;
					mouseDown		= false;
					// The repaint makes SetState recompute State after the release.
					Invalidate();
				}
			}
			base.OnKeyUp( ke );
		}
		/// <summary>
		/// マウス クリックの検出に対応した機能を実装するイベントに応答します。
		/// </summary>
		protected override void OnMouseDown( System.Windows.Forms.MouseEventArgs me )
		{
			if( Created )
			{
				// Only the left button counts as a press; other buttons leave the flag unchanged.
				if( me.Button == MouseButtons.Left )
					mouseDown = true;
			}
			base.OnMouseDown( me );
		}
		/// <summary>
		/// マウス ボタンが解放されたことの検出に対応した機能を実装するイベントに応答します。
		/// </summary>
		protected override void OnMouseUp( System.Windows.Forms.MouseEventArgs me )
		{
			if( Created )
			{
				if( me.Button == MouseButtons.Left )
					mouseDown = false;
			}
			base.OnMouseUp( me );
		}
		/// <summary>
		/// マウスの移動を検出する機能を実装するイベントに応答します。
		/// </summary>
		protected override void OnMouseMove( System.Windows.Forms.MouseEventArgs me )
		{
			if( Created )
			{
				//マウス座標をみてもう一度 Invalidate()するか、しないかを判断します
				if( !FitRegionToStateImage )
				{
					//画像にあわせないなら、現在の座標がコントロールの矩形内にあるかを調べる
					// Containment is compared before and after the move, so a repaint happens only
					// when the pointer crosses the edge, not on every move.
					bool old = ClientRectangle.Contains( mousePoint );
					mousePoint.X = me.X;
					mousePoint.Y = me.Y;
					if( old != ClientRectangle.Contains( mousePoint ) )
						Invalidate();
				}
				else
				{
					//画像とあわせるのなら、現在の座標がリージョンにあるかを調べる
					if( Region != null )
					{
						// In fitted mode containment is tested against the control's shape rather
						// than its rectangle; when no Region has been assigned, mousePoint is left
						// unchanged.
						bool old = Region.IsVisible( mousePoint );
						mousePoint.X = me.X;
						mousePoint.Y = me.Y;
						if( old != Region.IsVisible( mousePoint ) )
							Invalidate();
					}
				}
			}
			base.OnMouseMove( me );
		}
		/// <summary>
		/// マウス ポインタが制御境界線に入ったことの検出に対応した機能を実装するイベントに応答します。
		/// </summary>
		protected override void OnMouseEnter( EventArgs e )
		{
			if( Created )
			{
				// The repaint lets SetState pick up the hover change.
				mouseHover = true;
				Invalidate();
			}
			base.OnMouseEnter( e );
		}
		/// <summary>
		/// マウス ポインタがコントロールの境界線を離れたことの検出に対応した機能を実装するイベントに応答します。
		/// </summary>
		protected override void OnMouseLeave( EventArgs e )
		{
			if( Created )
			{
				// The repaint lets SetState drop the hover state.
				mouseHover = false;
				Invalidate();
			}
			base.OnMouseLeave( e );
		}
		/// <summary>
		/// 描画するイベントに応答します。
		/// </summary>
		protected override void OnPaint( PaintEventArgs pe )
		{
			// Runs before the early return so State and StateChanged stay current even when the
			// base class paints alone.
			SetState();
			// Before creation or with the system flat style only the base painting is done, with
			// no state fonts, colours or images.
			if( !Created || FlatStyle == FlatStyle.System )
			{
				//ちょっと怖いのでペイントしない状態だと素通りさせちゃう
				base.OnPaint( pe );
				return;
			}

			// Font has no equality operator, so this compares references; the property is written
			// only when the chosen font is a different object.
			Font font = Common.GetFont( fonts, State, Font, normalFont );
			if( font != Font )
			{
				fontSetByMyself = true;
				Font = font;
			}
			// Foreground and background colours follow the same pattern as the font, each guarded
			// by its own flag.
			Color color = Common.GetColor( foreColors, State, ForeColor, normalForeColor );
			if( color != ForeColor )
			{
				foreColorSetByMyself = true;
				ForeColor = color;
			}
			color = Common.GetColor( backColors, State, BackColor, normalBackColor );
			if( color != BackColor )
			{
				backColorSetByMyself = true;
				BackColor = color;
			}
			// The base class paints first; the custom drawing below covers it.
			base.OnPaint( pe );

			// Custom drawing needs the Normal unchecked and checked images, plus the Normal
			// indeterminate one when ThreeState is on; without them only the base painting is
			// shown.
			if( NormalUncheckedImage == null || NormalCheckedImage == null || ( ThreeState && NormalIndeterminateImage == null ) )
				return;

			Bitmap[] bmps = Checked ? ( ThreeState && CheckState == CheckState.Indeterminate ? bmpsIndeterminate : bmpsChecked ) : bmpsUnchecked;
			Region[] rgns = Checked ? ( ThreeState && CheckState == CheckState.Indeterminate ? rgnsIndeterminate : rgnsChecked ) : rgnsUnchecked;
			// Common.GetBitmap is given the previous bitmap as well as the array and State.
			Bitmap bmp = Common.GetBitmap( bmps, State, currentBmp );
			// On a change animation moves to the new bitmap: the old one is unregistered and the
			// new one is registered only if ImageAnimator can animate it, such as a multi-frame
			// image.
			if( bmp != currentBmp )
			{
				ImageAnimator.StopAnimate( currentBmp, new EventHandler( OnFrameChanged ) );
				currentBmp = bmp;
				if( ImageAnimator.CanAnimate( currentBmp ) )
				{
					ImageAnimator.Animate( currentBmp, new EventHandler( OnFrameChanged ) );
				}
			}
			// Advances registered animated images to their current frame before they are drawn.
			ImageAnimator.UpdateFrames();

			// In normal appearance the state bitmap stands in for the check mark at CheckAlign; in
			// button appearance it fills the control from its top-left corner.
			if( Appearance == Appearance.Normal )
			{
				//BackColor と BackgroundImage で塗りたくる
				using( SolidBrush brush = new SolidBrush( BackColor ) )
					pe.Graphics.FillRectangle( brush, ClientRectangle );
				if( BackgroundImage != null )
					using( TextureBrush brush = new TextureBrush( BackgroundImage ) )
						pe.Graphics.FillRectangle( brush, ClientRectangle );

				//Image を用意された場所に描く
				if( Image != null )
				{
					// Image is placed by ImageAlign around the state bitmap anchored at
					// CheckAlign, using both sizes and RightToLeft.
					RectangleF dst = Common.GetDrawRect( ClientRectangle, CheckAlign, currentBmp.Size, ImageAlign, Image.Size, RightToLeft );
					if( !Enabled )
						ControlPaint.DrawImageDisabled( pe.Graphics, Image, (int)dst.X, (int)dst.Y, BackColor );
					else
						pe.Graphics.DrawImage( Image, dst );
				}

				//ボタンの画像を表示する
				RectangleF r = Common.GetDrawRect( ClientRectangle, ContentAlignment.MiddleCenter, new Size( 0, 0 ), CheckAlign, currentBmp.Size, RightToLeft );
				// With no disabled bitmap, a disabled control shows the Normal bitmap greyed by
				// ControlPaint. The rectangle r above starts from MiddleCenter with a zero size,
				// so CheckAlign alone places the bitmap.
				if( !Enabled && bmps[(int)State.Disabled] == null )
					ControlPaint.DrawImageDisabled( pe.Graphics, bmps[ (int)State.Normal ], (int)r.X, (int)r.Y, BackColor );
				else
					pe.Graphics.DrawImage( currentBmp, r );
			}
			else
			{
				//リージョンの更新
				// A new Region redraws the control, so it is assigned only when the shape differs.
				if( FitRegionToStateImage )
				{
					// The Region is given a clone, so the control and the rgns array never share
					// one Region object.
					Region rgn = Common.GetRegion( rgns, State, Region );
					if( Region == null || !rgn.Equals( Region, pe.Graphics ) )
						Region = rgn.Clone();
				}
				else if( Region != null )
					Region = null;

				//BackColor と BackgroundImage で塗りたくる
				using( SolidBrush brush = new SolidBrush( BackColor ) )
					pe.Graphics.FillRectangle( brush, ClientRectangle );
				if( BackgroundImage != null )
					using( TextureBrush brush = new TextureBrush( BackgroundImage ) )
						pe.Graphics.FillRectangle( brush, ClientRectangle );

				//ボタンの画像を表示する
				if( ( (int)DrawStateImage >> (int)State & 1 ) != 0 )
				{
					// The line above treats DrawStateImage as a bit mask: bit n allows drawing in
					// the state whose value is n. For example a mask of 5 (binary 101) draws in
					// the states numbered 0 and 2 and skips 1; the shift binds tighter than the
					// AND.
					if( !Enabled && bmps[(int)State.Disabled] == null )
						ControlPaint.DrawImageDisabled( pe.Graphics, bmps[ (int)State.Normal ], 0, 0, BackColor );
					else
						pe.Graphics.DrawImage( currentBmp, 0, 0, currentBmp.Width, currentBmp.Height );
				}

				//Image を用意された場所に描く
				if( Image != null )
				{
					// In button appearance Image is placed by ImageAlign around a state bitmap
					// centred in the control.
					RectangleF dst = Common.GetDrawRect( ClientRectangle, ContentAlignment.MiddleCenter, currentBmp.Size, ImageAlign, Image.Size, RightToLeft );
					if( !Enabled )
						ControlPaint.DrawImageDisabled( pe.Graphics, Image, (int)dst.X, (int)dst.Y, BackColor );
					else
						pe.Graphics.DrawImage( Image, dst );
				}
			}

			// Text is drawn last, over both layouts, and skipped when Text is empty.
			if( Text != "" )
			{
				// The text is anchored like the bitmap: at CheckAlign in normal appearance,
				// centred in button appearance.
				ContentAlignment ca = Appearance == Appearance.Normal ? CheckAlign : ContentAlignment.MiddleCenter;

				//テキストを所定の場所に描く
				RectangleF dst = Common.GetDrawRect( ClientRectangle, ca, currentBmp.Size, TextAlign, pe.Graphics.MeasureString( Text, Font ), RightToLeft );
				// The text rectangle comes from the measured string size, placed by TextAlign
				// around the bitmap anchor.
				if( Enabled )
				{
					using( SolidBrush brush = new SolidBrush( ForeColor ) )
						pe.Graphics.DrawString( Text, Font, brush, dst );
					// The focus rectangle is one pixel up and left of the text and four pixels
					// larger: text at (10, 5) sized 40 by 12 gives a rectangle at (9, 4) sized 44
					// by 16.
					if( Focused )
						ControlPaint.DrawFocusRectangle( pe.Graphics, new Rectangle( (int)dst.X - 1, (int)dst.Y - 1, (int)dst.Width + 4, (int)dst.Height + 4 ) );
				}
				else
				{
					// Disabled text is drawn engraved for the standard flat style and in the
					// InactiveCaption colour for the other styles.
					if( FlatStyle == FlatStyle.Standard )
						ControlPaint.DrawStringDisabled( pe.Graphics, Text, Font, BackColor, dst, null );
					else
						pe.Graphics.DrawString( Text, Font, SystemBrushes.InactiveCaption, dst );
				}
			}
		}
		#endregion
	}
}
