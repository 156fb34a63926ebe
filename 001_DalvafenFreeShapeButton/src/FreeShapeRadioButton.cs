/*
 * Draws a radio button from per-state bitmaps, fonts and colors instead of the standard glyph.
 * Input handlers only record flags (space key, left button, hover, pointer position), and several
 * of them call Invalidate. OnPaint then recomputes the state through Common.GetState and raises
 * StateChanged when it differs. It swaps in that state's font and colors and draws the background,
 * state bitmap, image and text. Bitmaps and regions are kept in two sets, one for checked and one
 * for unchecked, and every image setter rebuilds both region sets. Animated state bitmaps are
 * driven by ImageAnimator, whose frame callback invalidates the current state's region.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;

namespace Dalvafen.FreeShapeButton{

///<summary>ユーザーが描いた図形のRadioButtonのクラスです。</summary>
[ToolboxBitmap(typeof(FreeShapeRadioButton), "FreeShapeRadioButton.ico")]
[LicenseProvider(typeof(LicenseProvider))]
public class FreeShapeRadioButton : RadioButton
{
    ///<summary>必要なデザイナ変数です。</summary>
    Container components = null;

    //状態ごとの情報を持たせておく配列。
    Point mousePoint = new Point(0, 0);
    /// <summary>
    /// Per-state tables indexed by (int)State, each with State.Count slots. Bitmaps and regions
    /// exist twice, and OnPaint and OnFrameChanged choose the set from Checked.
    /// </summary>
    readonly Bitmap[] bmpsUnchecked = new Bitmap[(int)State.Count];
    readonly Bitmap[] bmpsChecked = new Bitmap[(int)State.Count];
    /// <summary>
    /// Filled by Common.SetRegions from the bitmap array of the same side, so they are rebuilt
    /// whenever a bitmap or the size changes.
    /// </summary>
    readonly Region[] rgnsUnchecked = new Region[(int)State.Count];
    readonly Region[] rgnsChecked = new Region[(int)State.Count];
    /// <summary>
    /// No property here writes the Normal slot of these three arrays. The normal appearance comes
    /// from normalFont, normalForeColor and normalBackColor instead.
    /// </summary>
    readonly Font[] fonts = new Font[(int)State.Count];
    readonly Color[] foreColors = new Color[(int)State.Count];
    readonly Color[] backColors = new Color[(int)State.Count];

    /// <summary>
    /// The bitmap last chosen in OnPaint and registered with ImageAnimator. It stays null until a
    /// paint reaches the custom drawing part.
    /// </summary>
    Bitmap currentBmp = null;
    /// <summary>
    /// Holds the font the user assigned. fontSetByMyself marks the next Font assignment as coming
    /// from OnPaint, so that state fonts never overwrite this value.
    /// </summary>
    Font normalFont = null;
    bool fontSetByMyself = false;
    /// <summary>
    /// Same pairing as normalFont and fontSetByMyself, here for the foreground color; the two
    /// fields after it do the same for the background.
    /// </summary>
    Color normalForeColor = Color.Empty;
    bool foreColorSetByMyself = false;
    Color normalBackColor = Color.Empty;
    bool backColorSetByMyself = false;
    /// <summary>
    /// Read in OnPaint as a bit mask that is shifted by the numeric state value.
    /// </summary>
    DrawStateImage drawStateImage = DrawStateImage.Always;
    StateChangedEventHandler stateChanged;
    /// <summary>
    /// The cached state, changed only in SetState. The State property returns it.
    /// </summary>
    State state = State.Normal;
    bool fitRegionToStateImage = false;
    /// <summary>
    /// These flags are inputs to Common.GetState. SetState clears spacePressed and mouseDown
    /// whenever the control has no focus.
    /// </summary>
    bool spacePressed = false;
    bool mouseDown = false;
    bool mouseHover = false;

    ///<summary>ユーザーが描いた図形のRadioButtonのクラスの新しいインスタンスを初期化します。</summary>
    public FreeShapeRadioButton()
    {
        // この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent();
    }

    ///<summary>使用中のリソースをすべてクリーンアップします。</summary>
    ///<param name="disposing">マネージ リソースが破棄される場合 true、破棄されない場合は false です。</param>
    protected override void Dispose(bool disposing)
    {
        // Only the designer container is disposed here, and the shown bitmap's animation is
        // stopped. Bitmaps, regions and fonts that were assigned are not disposed by this method.
        if(disposing){
            if(components != null){
                components.Dispose();
            }
            ImageAnimator.StopAnimate(currentBmp, new EventHandler(OnFrameChanged));
        }
        base.Dispose(disposing);
    }

    ///<summary>デザイナ サポートに必要なメソッドです。</summary>
    private void InitializeComponent()
    {
        components = new Container();
    }

    #region 遅延読み込み属性

    /// <summary>
    /// Hidden from the property grid. SetValue writes it, and OnCreateControl passes it to
    /// Common.VerifyValue together with ZyxData.
    /// </summary>
    [Browsable(false), DefaultValue(0)]
    /// <summary>設計時に値を検査するために内部で使うプロパティです。</summary>
    public int ZyxCode{
        get{return zyxCode;}
        set{zyxCode = value;}
    }
    ///<summary>zyxCodeのフィールドです。</summary>
    int zyxCode = 0;

    [Browsable(false), DefaultValue(0L)]
    /// <summary>設計時に値を検査するために内部で使うプロパティです。</summary>
    public long ZyxData{
        get{return zyxData;}
        set{zyxData = value;}
    }
    ///<summary>zyxDataのフィールドです。</summary>
    long zyxData = 0;

    #endregion

    ///<summary>値を設定します。</summary>
    void SetValue()
    {
        // Acts only in design mode, so at run time the two properties keep whatever value was
        // assigned to them. It is called from both OnCreateControl and OnSizeChanged.
        if(this.DesignMode){
            // The locals shadow the fields of the same name. The assignments below go through the
            // properties.
            long zyxData = DateTime.Now.Ticks;
            int zyxCode = Common.GetValue(this, zyxData);
            // A zero result clears both properties. Otherwise the tick count and the returned code
            // are stored together as a pair.
            if(zyxCode == 0){
                ZyxCode = 0;
                ZyxData = 0;
            }
            else{
                ZyxData = zyxData;
                ZyxCode = zyxCode;
            }
        }
    }

    ///<summary>FrameChangedイベントが発生したときに呼び出されるイベントハンドラです。</summary>
    private void OnFrameChanged(object o, EventArgs e)
    {
        //Rgnsは参照渡しなので必ずCurrentBmpに対応しています。
        Region[] rgns = (Checked) ? rgnsChecked : rgnsUnchecked;
        // The region array follows the bitmap array for the current Checked value. When no region
        // comes back, the whole control is invalidated instead of only the shape.
        Region drawRgn = Common.GetRegion(rgns, this.State, this.Region);
        if(drawRgn == null){
            this.Invalidate();
        }
        else{
            this.Invalidate(drawRgn);
        }
    }

    ///<summary>イメージにマッチさせたリージョンを求めて設定します。</summary>
    void SetRegions()
    {
        // Before creation nothing is computed. OnCreateControl calls this method, so bitmaps
        // assigned earlier get their regions at that point.
        if(this.Created){
            Common.SetRegions(this.ClientRectangle, rgnsUnchecked, bmpsUnchecked);
            Common.SetRegions(this.ClientRectangle, rgnsChecked, bmpsChecked);
        }
    }

    ///<summary>今の状態を取得して設定します。</summary>
    void SetState()
    {
        //フォーカスが無い場合は押下状態を解除します
        if(!this.Focused){
            spacePressed = false;
            mouseDown = false;
        }
        State currentState = state;
        // This is the only place where the state changes. Because it runs from OnPaint,
        // StateChanged is raised during painting, and a flag change shows up only after a repaint.
        state = Common.GetState(this.Enabled, spacePressed, mouseDown, this.Region, this.ClientRectangle, mousePoint, this.Focused, this.IsDefault, mouseHover);
        // The event fires only on a real transition, not on every paint.
        if(state != currentState){
            OnStateChanged(new StateChangedEventArgs(this.State));
        }
    }

    #region 状態管理

    ///<summary>ユーザー操作に応じて状態が変わったとき、状態イベントが発生します。</summary>
    public event StateChangedEventHandler StateChanged{
        // Synchronized makes add and remove lock the instance, so concurrent subscribers do not
        // lose each other's delegate.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        add{
            stateChanged += value;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        remove{
            stateChanged -= value;
        }
    }

    /// <summary>
    /// StateChangedイベントを発生させます。オーバーライドしたときは、必ず base.OnStateChanged を呼び出してください。
    /// </summary>
    /// <param name='se'>StateChangedイベントに関連した情報を含んだStateChangedEventArgs</param>
    protected virtual void OnStateChanged(StateChangedEventArgs se){
        if(stateChanged != null){
            stateChanged(this, se);
        }
    }

    ///<summary>現在の状態を取得します。</summary>
    [Category("Action"), Description("現在の状態を取得します。"), DefaultValue(State.Normal)]
    public State State{
        get{return state;}
    }
    #endregion

    #region Appearanceプロパティ

    /// <summary>
    /// Each setter invalidates so that the next OnPaint applies the new value.
    /// </summary>
    [DefaultValue(DrawStateImage.Always), Category("Appearance"), Description("状態イメージを描画する状態を示します。")]
    /// <summary>状態イメージを描画する状態を示します。</summary>
    public DrawStateImage DrawStateImage{
        get{return drawStateImage;}
        set{drawStateImage = value;
            this.Invalidate();}
    }

    /// <summary>
    /// Used only in the Button appearance branch of OnPaint and in the OnMouseMove hit test.
    /// </summary>
    [DefaultValue(false), Category("Appearance"), Description("リージョンを状態イメージに合わせるかどうかを示します。")]
    /// <summary>リージョンを状態イメージに合わせるかどうかを示すプロパティです。</summary>
    public bool FitRegionToStateImage{
        get{return fitRegionToStateImage;}
        set{fitRegionToStateImage = value;
            this.Invalidate();}
    }

    [DefaultValue(false), Category("Appearance"), Description("サイズを状態イメージに合わせます。")]
    /// <summary>サイズを状態イメージに合わせるプロパティです。</summary>
    public bool FitSizeToStateImage{
        // The getter always reports false, so the property grid never persists true. Setting it to
        // true acts as a one-time resize command.
        get{return false;}
        set{
            if(value && this.Created){
                // The size comes from Common.MaxSize, seeded with 8 by 8 and the unchecked
                // bitmaps. The result is then fed back in with the checked bitmaps.
                this.Size = Common.MaxSize(new Size(8, 8), bmpsUnchecked);
                this.Size = Common.MaxSize(this.Size, bmpsChecked);
            }
    }
    }

    //--------------------
    //Unchecked
    //--------------------

    [DefaultValue(null), Category("Appearance"), Description("オフ状態で通常時に表示されるイメージです。")]
    /// <summary>オフ状態で通常時に表示されるイメージを取得または設定します。</summary>
    public Bitmap NormalUncheckedImage{
        // Every image setter follows one pattern: store the bitmap, rebuild the regions of both
        // sides, and invalidate. OnPaint draws nothing custom unless both Normal images are set.
        get{return bmpsUnchecked[(int) State.Normal];}
        set{
            bmpsUnchecked[(int) State.Normal] = value;
            SetRegions();
            this.Invalidate();
    }
    }

    [DefaultValue(null), Category("Appearance"), Description("オフ状態でマウス通過時に表示されるイメージです。")]
    /// <summary>オフ状態でマウス通過時に表示されるイメージを取得または設定します。</summary>
    public Bitmap HoverUncheckedImage{
        get{return bmpsUnchecked[(int) State.Hover];}
        set{
            bmpsUnchecked[(int) State.Hover] = value;
            SetRegions();
            this.Invalidate();
    }
    }

    [DefaultValue(null), Category("Appearance"), Description("オフ状態でアクティブ時に表示されるイメージです。")]
    /// <summary>オフ状態でアクティブ時に表示されるイメージを取得または設定します。</summary>
    public Bitmap ActiveUncheckedImage{
        get{return bmpsUnchecked[(int) State.Active];}
        set{
            bmpsUnchecked[(int) State.Active] = value;
            SetRegions();
            this.Invalidate();
    }
    }

    [DefaultValue(null), Category("Appearance"), Description("オフ状態で無効時に表示されるイメージです。")]
    /// <summary>オフ状態で無効時に表示されるイメージを取得または設定します。</summary>
    public Bitmap DisabledUncheckedImage{
        get{return bmpsUnchecked[(int) State.Disabled];}
        set{
            bmpsUnchecked[(int) State.Disabled] = value;
            SetRegions();
            this.Invalidate();
        }
    }

    [DefaultValue(null), Category("Appearance"), Description("オフ状態でフォーカス時に表示されるイメージです。")]
    /// <summary>オフ状態でフォーカス時に表示されるイメージを取得または設定します。</summary>
    public Bitmap FocusedUncheckedImage{
        get{return bmpsUnchecked[(int) State.Focused];}
        set{
            bmpsUnchecked[(int) State.Focused] = value;
            SetRegions();
            this.Invalidate();
    }
    }

    //------------------
    //Checked
    //------------------

    [DefaultValue(null), Category("Appearance"), Description("オン状態で通常時に表示されるイメージです。")]
    /// <summary>オン状態で通常時に表示されるイメージを取得または設定します。</summary>
    public Bitmap NormalCheckedImage{
        // The Normal checked image is the second required bitmap. Without it, OnPaint stops after
        // the base drawing.
        get{return bmpsChecked[(int) State.Normal];}
        set{
            bmpsChecked[(int) State.Normal] = value;
            SetRegions();
            this.Invalidate();
        }
    }

    [DefaultValue(null), Category("Appearance"), Description("オン状態でマウス通過時に表示されるイメージです。")]
    /// <summary>オン状態でマウス通過時に表示されるイメージを取得または設定します。</summary>
    public Bitmap HoverCheckedImage{
        get{return bmpsChecked[(int) State.Hover];}
        set{
            bmpsChecked[(int) State.Hover] = value;
            SetRegions();
            this.Invalidate();
    }
    }

    [DefaultValue(null), Category("Appearance"), Description("オン状態でアクティブ時に表示されるイメージです。")]
    /// <summary>オン状態でアクティブ時に表示されるイメージを取得または設定します。</summary>
    public Bitmap ActiveCheckedImage{
        get{return bmpsChecked[(int) State.Active];}
        set{
            bmpsChecked[(int) State.Active] = value;
            SetRegions();
            this.Invalidate();
    }
    }

    [DefaultValue(null), Category("Appearance"), Description("オン状態で無効時に表示されるイメージです。")]
    /// <summary>オン状態で無効時に表示されるイメージを取得または設定します。</summary>
    public Bitmap DisabledCheckedImage{
        get{return bmpsChecked[(int) State.Disabled];}
        set{
            bmpsChecked[(int) State.Disabled] = value;
            SetRegions();
            this.Invalidate();
    }
    }

    [DefaultValue(null), Category("Appearance"), Description("オン状態でフォーカス時に表示されるイメージです。")]
    /// <summary>オン状態でフォーカス時に表示されるイメージを取得または設定します。</summary>
    public Bitmap FocusedCheckedImage{
        get{return bmpsChecked[(int) State.Focused];}
        set{
            bmpsChecked[(int) State.Focused] = value;
            SetRegions();
            this.Invalidate();
    }
    }

    //Fontプロパティを実装します。

    //Normalは基本なのでFontそのものを使用します。
    ///<summary>コントロールのフォントを取得または設定します。</summary>
    public override Font Font{
        // The setter is also used by OnPaint to apply state fonts. The flag decides whether the
        // assignment counts as a user change.
        get{return base.Font;    }
        set{
            // The flag is consumed once: the OnPaint assignment resets it and leaves normalFont
            // untouched.
            if(fontSetByMyself){
                fontSetByMyself = false;
            }
            else{
                normalFont = value;
            }
            base.Font = value;
        }
    }

    /// <summary>マウス通過時に表示されるフォントです。</summary>
    [DefaultValue(null), Category("Appearance"), Description("マウス通過時に表示されるフォントです。")]
    public Font HoverFont{
        // The state fonts are passed to Common.GetFont in OnPaint together with the current and
        // normal fonts.
        get{return fonts[(int) State.Hover];}
        set{fonts[(int) State.Hover] = value; this.Invalidate();}
    }
    /// <summary>アクティブ時に表示されるフォントです。</summary>
    [DefaultValue(null), Category("Appearance"), Description("アクティブ時に表示されるフォントです。")]
    public Font ActiveFont{
        get{return fonts[(int) State.Active];}
        set{fonts[(int) State.Active] = value; this.Invalidate();}
    }
    /// <summary>無効時に表示されるフォントです。</summary>
    [DefaultValue(null), Category("Appearance"), Description("無効時に表示されるフォントです。")]
    public Font DisabledFont{
        get{return fonts[(int) State.Disabled];}
        set{fonts[(int) State.Disabled] = value; this.Invalidate();}
    }
    /// <summary>フォーカス時に表示されるフォントです。</summary>
    [DefaultValue(null), Category("Appearance"), Description("フォーカス時に表示されるフォントです。")]
    public Font FocusedFont{
        get{return fonts[(int) State.Focused];}
        set{fonts[(int) State.Focused] = value; this.Invalidate();}
    }

    //Colorプロパティを実装します。

    //Normalは基本なのでColorそのものを使用します。
    ///<summary>コントロールの前景色を取得または設定します。</summary>
    public override Color ForeColor{
        // Same flag pattern as Font. OnPaint sets foreColorSetByMyself before it assigns a state
        // color.
        get{return base.ForeColor;}
        set{
            if(foreColorSetByMyself){
                foreColorSetByMyself = false;
            }
            else{
                normalForeColor = value;
            }
            base.ForeColor = value;
        }
    }

    /// <summary>マウス通過時に表示される色です。</summary>
    [Category("Appearance"), Description("マウス通過時に表示される前景色です。")]
    public Color HoverForeColor{
        // Color.Empty means the slot is unset. The ShouldSerialize and Reset methods below rely on
        // that.
        get{return foreColors[(int) State.Hover];}
        set{foreColors[(int) State.Hover] = value; this.Invalidate();}
    }
    ///<summary>HoverForeColorプロパティが変更されているどうかを取得します。</summary>
    public bool ShouldSerializeHoverForeColor()
    {
        return foreColors[(int) State.Hover] != Color.Empty;
    }
    ///<summary>HoverForeColorプロパティを既定値にリセットします。</summary>
    public void ResetHoverForeColor()
    {
        foreColors[(int) State.Hover] = Color.Empty;
    }
    /// <summary>アクティブ時に表示される色です。</summary>
    [Category("Appearance"), Description("アクティブ時に表示される前景色です。")]
    public Color ActiveForeColor{
        get{return foreColors[(int) State.Active];}
        set{foreColors[(int) State.Active] = value; this.Invalidate();}
    }
    ///<summary>ActiveForeColorプロパティが変更されているどうかを取得します。</summary>
    public bool ShouldSerializeActiveForeColor()
    {
        return foreColors[(int) State.Active] != Color.Empty;
    }
    ///<summary>ActiveForeColorプロパティを既定値にリセットします。</summary>
    public void ResetActiveForeColor()
    {
        foreColors[(int) State.Active] = Color.Empty;
    }
    /// <summary>フォーカス時に表示される色です。</summary>
    [Category("Appearance"), Description("フォーカス時に表示される前景色です。")]
    public Color FocusedForeColor{
        get{return foreColors[(int) State.Focused];}
        set{foreColors[(int) State.Focused] = value; this.Invalidate();}
    }
    ///<summary>FocusedForeColorプロパティが変更されているどうかを取得します。</summary>
    public bool ShouldSerializeFocusedForeColor()
    {
        return foreColors[(int) State.Focused] != Color.Empty;
    }
    ///<summary>FocusedForeColorプロパティを既定値にリセットします。</summary>
    public void ResetFocusedForeColor()
    {
        foreColors[(int) State.Focused] = Color.Empty;
    }
    //Normalは基本なのでColorそのものを使用します。
    ///<summary>コントロールの背景色を取得または設定します。</summary>
    public override Color BackColor{
        // Same flag pattern as Font, using backColorSetByMyself and normalBackColor.
        get{return base.BackColor;}
        set{
            if(backColorSetByMyself){
                backColorSetByMyself = false;
            }
            else{
                normalBackColor = value;
            }
            base.BackColor = value;
        }
    }

    /// <summary>マウス通過時に表示される色です。</summary>
    [Category("Appearance"), Description("マウス通過時に表示される背景色です。")]
    public Color HoverBackColor{
        // The back colors are resolved in OnPaint through Common.GetColor, just like the fore
        // colors.
        get{return backColors[(int) State.Hover];}
        set{backColors[(int) State.Hover] = value; this.Invalidate();}
    }
    ///<summary>HoverBackColorプロパティが変更されているどうかを取得します。</summary>
    public bool ShouldSerializeHoverBackColor()
    {
        return backColors[(int) State.Hover] != Color.Empty;
    }
    ///<summary>HoverBackColorプロパティを既定値にリセットします。</summary>
    public void ResetHoverBackColor()
    {
        backColors[(int) State.Hover] = Color.Empty;
    }
    /// <summary>アクティブ時に表示される色です。</summary>
    [Category("Appearance"), Description("アクティブ時に表示される背景色です。")]
    public Color ActiveBackColor{
        get{return backColors[(int) State.Active];}
        set{backColors[(int) State.Active] = value; this.Invalidate();}
    }
    ///<summary>ActiveBackColorプロパティが変更されているどうかを取得します。</summary>
    public bool ShouldSerializeActiveBackColor()
    {
        return backColors[(int) State.Active] != Color.Empty;
    }
    ///<summary>ActiveBackColorプロパティを既定値にリセットします。</summary>
    public void ResetActiveBackColor()
    {
        backColors[(int) State.Active] = Color.Empty;
    }
    /// <summary>フォーカス時に表示される色です。</summary>
    [Category("Appearance"), Description("フォーカス時に表示される背景色です。")]
    public Color FocusedBackColor{
        get{return backColors[(int) State.Focused];}
        set{backColors[(int) State.Focused] = value; this.Invalidate();}
    }
    ///<summary>FocusedBackColorプロパティが変更されているどうかを取得します。</summary>
    public bool ShouldSerializeFocusedBackColor()
    {
        return backColors[(int) State.Focused] != Color.Empty;
    }
    ///<summary>FocusedBackColorプロパティを既定値にリセットします。</summary>
    public void ResetFocusedBackColor()
    {
        backColors[(int) State.Focused] = Color.Empty;
    }
    #endregion

    ///<summary>このコントロールのハンドルが作成されたときに発生するイベントを発生させます。</summary>
    protected override void OnCreateControl()
    {
        // SetValue runs first so that ZyxCode and ZyxData are filled before VerifyValue. The font
        // and colors present at creation become the normal values, and SetRegions builds the
        // regions held back until now.
        this.SetValue();
        this.normalFont = this.Font;
        this.normalForeColor = this.ForeColor;
        this.normalBackColor = this.BackColor;
        this.SetRegions();
        Common.VerifyValue(this, this.ZyxCode, this.ZyxData, this.DesignMode);
        base.OnCreateControl();
    }
    ///<summary>SizeChangedイベントを発生させます。このメソッドは派生クラスに継承されて特定の機能を拡張するために使用されます。</summary>
    /// <param name='ea'>SizeChangedイベントのイベントデータを格納しているEventArgs</param>
    protected override void OnSizeChanged(EventArgs ea)
    {
        // The regions depend on ClientRectangle, so they are rebuilt after every size change.
        this.SetValue();
        SetRegions();
        base.OnSizeChanged(ea);
    }

    ///<summary>KeyDownイベントを発生させます。</summary>
    protected override void OnKeyDown(KeyEventArgs ke)
    {
        // KeyData equals Keys.Space only when no modifier is held. Key release compares KeyCode,
        // so releasing space clears the flag even with modifiers.
        if(this.Created && ke.KeyData == Keys.Space){ //KeysのValueと押されたキーのコードは違う
            spacePressed = true;
        }
        base.OnKeyDown(ke);
    }

    ///<summary>KeyUpイベントを発生させます。</summary>
    protected override void OnKeyUp(KeyEventArgs ke)
    {
        if(this.Created && ke.KeyCode == Keys.Space){
            spacePressed = false;
            mouseDown = false; //Space+左クリックの処理のため
            // Repaints so that OnPaint can drop the pressed state.
            this.Invalidate();
        }
        base.OnKeyUp(ke);
    }

    ///<summary>MouseDownイベントを発生させます。</summary>
    protected override void OnMouseDown(MouseEventArgs me)
    {
        if(this.Created && me.Button == MouseButtons.Left){
            mouseDown = true; //左クリックののみ状態が変わります
        }
        base.OnMouseDown(me); //クリックによるFocus移動があるため
    }

    ///<summary>MouseUpイベントを発生させます。</summary>
    protected override void OnMouseUp(MouseEventArgs me)
    {
        if(this.Created && me.Button == MouseButtons.Left){
            // Only the left button clears the flag, mirroring OnMouseDown.
            mouseDown = false;
        }
        base.OnMouseUp(me);
    }

    ///<summary>MouseMoveイベントが発生したときに呼び出されます。</summary>
    protected override void OnMouseMove(MouseEventArgs me){
        if(this.Created){
            // The pointer is hit-tested against the client rectangle or against the fitted region.
            // Only crossing the edge invalidates. For example, with a 100×30 client area, moving
            // from (50,10) to (120,10) repaints, but moving from (50,10) to (60,10) does not.
            if(!FitRegionToStateImage){ //リージョンがコントロールのClient領域と一致するとき
                bool oldIsInside = this.ClientRectangle.Contains(mousePoint);
                mousePoint.X = me.X;
                mousePoint.Y = me.Y;
                if(oldIsInside != this.ClientRectangle.Contains(mousePoint)){
                    this.Invalidate();
                }
            }
            else if(this.Region != null){ //リージョンがコントロールのClient領域と異なるとき
                // When a fitted region is wanted but Region is still null, neither branch runs and
                // mousePoint is not updated.
                bool oldIsInside = this.Region.IsVisible(mousePoint);
                mousePoint.X = me.X;
                mousePoint.Y = me.Y;
                if(oldIsInside != this.Region.IsVisible(mousePoint)){
                    this.Invalidate();
                }
            }
        }
        base.OnMouseMove(me);
    }

    ///<summary>MouseEnterイベントを発生さえます。</summary>
    protected override void OnMouseEnter(EventArgs ea)
    {
        if(this.Created){
            // Hover is recorded and a repaint is requested, so SetState can pick it up in OnPaint.
            mouseHover = true;
            this.Invalidate();
        }
        base.OnMouseEnter(ea);
    }

    ///<summary>MouseLeaveイベントを発生させます。</summary>
    protected override void OnMouseLeave(EventArgs ea)
    {
        if(this.Created){
            mouseHover = false;
            this.Invalidate();
        }
        base.OnMouseLeave(ea);
    }

    ///<summary>PaintEventイベントを発生させます。</summary>
    protected override void OnPaint(PaintEventArgs pe)
    {
        // Runs before every other step, so the font, color and bitmap choices below all see the
        // new state.
        SetState(); //状態を更新します

        // With FlatStyle.System the base draws natively, and no state font, color or bitmap is
        // applied.
        if(!this.Created || this.FlatStyle == FlatStyle.System){ //描画イベントを発生しません
            base.OnPaint(pe);
            return;
        }

        //フォント、前景色と背景色はベースのOnPaintで描画されます。
        Font currentFont = Common.GetFont(fonts, this.State, this.Font, this.normalFont);
        // The flag makes the Font setter skip normalFont, so returning to the normal state can
        // restore the user's font.
        if(currentFont != Font){
            fontSetByMyself = true;
            Font = currentFont;
        }

        // Colors are resolved the same way as the font, with one flag for each property.
        Color currentColor = Common.GetColor(foreColors, this.State, this.ForeColor, this.normalForeColor);
        if(currentColor != ForeColor){
            foreColorSetByMyself = true;
            ForeColor = currentColor;
        }

        currentColor = Common.GetColor(backColors, this.State, this.BackColor, this.normalBackColor);
        if(currentColor != BackColor){
            backColorSetByMyself = true;
            BackColor = currentColor;
        }

        // The base paint runs first, and all custom drawing below is layered over it.
        base.OnPaint(pe); //base OnPaintイベント

        //nullの可能性はイベント削除によるときのみだと思われるので、ここだけでチェックします。
        if(NormalUncheckedImage == null || NormalCheckedImage == null){
            // Returning here leaves only the base rendering. The code below uses currentBmp.Size,
            // which needs a chosen bitmap.
            return;
        }

        //以下は自分で描画します。

        Bitmap[] bmps = (Checked) ? bmpsChecked : bmpsUnchecked;
        // The region array is used only in the Button branch to fit Region.
        Region[] rgns = (Checked) ? rgnsChecked : rgnsUnchecked;

        //CurrentBmpを現在のBitmapとします。
        //必ずBmpが取れる前提です。
        Bitmap bmp = Common.GetBitmap(bmps, this.State, currentBmp);

        // On a bitmap change, the old one stops animating and the new one is registered only if it
        // has frames.
        if(bmp != currentBmp){
            ImageAnimator.StopAnimate(currentBmp, new EventHandler(OnFrameChanged));
            currentBmp = bmp;
            //アニメーションイメージの場合
            if(ImageAnimator.CanAnimate(currentBmp)){
                ImageAnimator.Animate(currentBmp, new EventHandler(OnFrameChanged));
            }
        }
        // Advances every animated image to its current frame before drawing.
        ImageAnimator.UpdateFrames();

        // Normal appearance paints the background, then the image and the state bitmap, each
        // placed by Common.GetDrawRect using CheckAlign.
        if(Appearance == Appearance.Normal){ //通常描画
            //コントロールの背景色を塗りつぶします。（透過色もサポートします）
            using(SolidBrush brush = new SolidBrush(this.BackColor)){
                pe.Graphics.FillRectangle(brush, this.ClientRectangle);
            }
            //背景にテクスチャがあれば、それも塗りつぶします
            if(this.BackgroundImage != null){
                // TextureBrush tiles the background image across the client rectangle.
                using(TextureBrush brush = new TextureBrush(this.BackgroundImage)){
                    pe.Graphics.FillRectangle(brush, this.ClientRectangle);
                }
            }
            //ボタンに画像イメージがあれば描画する
            if(Image != null){
                // The image position is computed from CheckAlign, the state bitmap size and
                // ImageAlign.
                RectangleF imageRect = Common.GetDrawRect(ClientRectangle, CheckAlign, currentBmp.Size, this.ImageAlign, Image.Size, RightToLeft);
                if(!this.Enabled){
                    // Only the rectangle's integer position is used here; the grayed image keeps
                    // its own size.
                    ControlPaint.DrawImageDisabled(pe.Graphics, Image, (int) imageRect.X, (int) imageRect.Y, BackColor);
                }
                else{
                    pe.Graphics.DrawImage(Image, imageRect);
                }
            }
            //状態イメージがある場合
            RectangleF drawRect = Common.GetDrawRect(ClientRectangle, ContentAlignment.MiddleCenter, new Size(0, 0), CheckAlign, currentBmp.Size, RightToLeft);
            //状態画像がない場合はbmps[0]のグレイ画像を表示
            if(!this.Enabled && bmps[(int) State.Disabled] == null){
                // Without a disabled bitmap for this side, a grayed copy of the Normal bitmap is
                // drawn in its place.
                ControlPaint.DrawImageDisabled(pe.Graphics, bmps[(int) State.Normal], (int) drawRect.X, (int) drawRect.Y, BackColor);
            }
            else{
            // The state bitmap is drawn into the rectangle computed above.
            pe.Graphics.DrawImage(currentBmp, drawRect);
            }
        }
        else{ //標準描画
            //リージョンを状態イメージに合わせる
            if(FitRegionToStateImage){
                // The stored region is cloned before it is given to the control, so the control
                // gets its own copy of the array entry. It is assigned only when the shape
                // differs, since a new Region redraws the control.
                Region rgn = Common.GetRegion(rgns, this.State, this.Region);
                if(this.Region == null || !rgn.Equals(this.Region, pe.Graphics)){
                    this.Region = rgn.Clone();
                }
            }
            else if(this.Region != null){
                // Clears a region left from earlier fitting, so the full rectangle is drawn and
                // hit-tested again.
                this.Region = null;
            }

            //コントロールの背景色を塗りつぶします。（透過色もサポートします）
            using(SolidBrush brush = new SolidBrush(this.BackColor)){
                // Background is painted again in this branch after the region has been settled.
                pe.Graphics.FillRectangle(brush, this.ClientRectangle);
            }
            //背景にテクスチャがあれば、それも塗りつぶします
            if(this.BackgroundImage != null){
                using(TextureBrush brush = new TextureBrush(this.BackgroundImage)){
                    pe.Graphics.FillRectangle(brush, this.ClientRectangle);
                }
            }

            //状態イメージ描画
            if((((int) DrawStateImage >> (int) State) & 1) != 0){
                //状態画像がない場合はbmps[0]のグレイ画像を表示
                if(!this.Enabled && bmps[(int) State.Disabled] == null){
                    // Reached when bit (int)State of DrawStateImage is set. For example, a mask of
                    // 5 (binary 101) with a state numbered 2 gives (5 >> 2) & 1 = 1, so the bitmap
                    // is drawn.
                    ControlPaint.DrawImageDisabled(pe.Graphics, bmps[(int) State.Normal], 0, 0, BackColor);
                }
                else{
                // Drawn at the origin in its natural size, without scaling to the client area.
                pe.Graphics.DrawImage(currentBmp, 0, 0, currentBmp.Width, currentBmp.Height);
            }
            }

            //ボタンに画像イメージがあれば描画する
            if(Image != null){
                // Unlike the Normal branch, the image is placed relative to MiddleCenter instead
                // of CheckAlign.
                RectangleF imageRect = Common.GetDrawRect(ClientRectangle, ContentAlignment.MiddleCenter, currentBmp.Size, this.ImageAlign, Image.Size, RightToLeft);
                if(!this.Enabled){
                    ControlPaint.DrawImageDisabled(pe.Graphics, Image, (int) imageRect.X, (int) imageRect.Y, BackColor);
                }
                else{
                    pe.Graphics.DrawImage(Image, imageRect);
                }
            }
        }

        //以下はテキストラベルの描画を行っています。

        if(this.Text != ""){ //ボタンにテキストがあれば。
            // Button appearance centers the text around the bitmap. Otherwise the text is placed
            // relative to CheckAlign.
            ContentAlignment currentAlign = (Appearance == Appearance.Button) ? ContentAlignment.MiddleCenter : this.CheckAlign;
            // The text size is measured with the font chosen for the current state.
            RectangleF drawRect = Common.GetDrawRect(ClientRectangle, currentAlign, currentBmp.Size, this.TextAlign, pe.Graphics.MeasureString(Text, Font), RightToLeft);
            if(this.Enabled){
                using(SolidBrush brush = new SolidBrush(ForeColor)){
                    pe.Graphics.DrawString(this.Text, Font, brush, drawRect);
                }
                //Focusedの場合、フォーカス矩形を表示する
                if(this.Focused){
                    // The focus box grows 1 pixel left and up and 4 pixels in size. For example,
                    // text at (10,5) sized 40×12 gets a rectangle of (9,4,44,16).
                    ControlPaint.DrawFocusRectangle(pe.Graphics, new Rectangle((int) drawRect.X - 1, (int) drawRect.Y - 1, (int) drawRect.Width + 4, (int) drawRect.Height + 4));
                }
            }
            else{
                //Flatモードは使用者の色を使用します
                if(FlatStyle == FlatStyle.Standard){
                    // Standard style draws embossed disabled text. Other flat styles use the
                    // InactiveCaption system brush.
                    ControlPaint.DrawStringDisabled(pe.Graphics, this.Text, Font, BackColor, drawRect, null);
                }
                else{
                    pe.Graphics.DrawString(this.Text, Font, System.Drawing.SystemBrushes.InactiveCaption, drawRect);
                }
            }
        }
    }
}
}
