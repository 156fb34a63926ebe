/*
 * Finds all complex roots of a fixed fourth-degree polynomial by DKA simultaneous iteration and
 * shows them in a message box. The Complex struct supplies the arithmetic, exponential and
 * tolerance comparison the solver needs. A button click loads coefficients into A, DKA normalizes
 * them, places N starting points on a circle, then refines the estimates in X in place until the
 * largest residual falls under delta. A and X are form fields shared by every step, so the
 * coefficients must be reloaded before each run.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
namespace sample5
{
	/// <summary>
	/// 複素数
	/// </summary>
	public struct Complex
	{
		public double R;
		public double I;
		// コンストラクタ
		public Complex(double P1,double P2)
		{
			R = P1;
			I = P2;
		}
		public static Complex operator +(Complex a,Complex b)
		{
			return new Complex(a.R + b.R,a.I + b.I);
		}
		public static Complex operator +(double a,Complex b)
		{
			return new Complex(a + b.R, b.I);
		}
		public static Complex operator +(Complex a,double b)
		{
			return new Complex(a.R + b, a.I);
		}
		public static Complex operator +(Complex b)
		{
			return new Complex(b.R, b.I);
		}
		public static Complex operator -(Complex b)
		{
			return new Complex(-b.R, -b.I);
		}
		public static Complex operator -(Complex a,Complex b)
		{
			return new Complex(a.R - b.R, a.I - b.I);
		}
		public static Complex operator -(double a,Complex b)
		{
			return new Complex(a - b.R, -b.I);
		}
		public static Complex operator -(Complex a,double b)
		{
			return new Complex(a.R - b, a.I);
		}
		public static Complex operator *(Complex a,Complex b)
		{
			double d;
			double e;
			d = a.R * b.R - a.I * b.I;
			e = a.R * b.I + a.I * b.R;
			return new Complex(d, e);
		}
		public static Complex operator *(double a,Complex b)
		{
			double d;
			double e;
			d = a * b.R;
			e = a * b.I;
			return new Complex(d, e);
		}
		public static Complex operator *(Complex a, double b)
		{
			double d;
			double e;
			d = a.R * b;
			e = a.I * b;
			return new Complex(d, e);
		}
		public static Complex operator /(Complex a,Complex b)
		{
			Complex c2;
			double d;
			double d1;
			double denominator;
			// Multiplies a by the conjugate of b scaled by 1/|b|²; e.g. 1/(0+2j) gives (0,-0.5). A
			// zero b makes the denominator zero, giving infinite or NaN parts.
			denominator = b.R * b.R + b.I * b.I;
			d =  b.R / denominator;
			d1 = -b.I / denominator;
			c2 = new Complex(d,d1);
			return   a * c2;
		}
		public static Complex operator /(double a,Complex b)
		{
			Complex c2;
			double d;
			double d1;
			double denominator;
			denominator = b.R * b.R + b.I * b.I;
			d =  b.R / denominator;
			d1 = -b.I / denominator;
			c2 = new Complex(d,d1);
			return   a * c2;
		}
		public static Complex operator /(Complex a, double b)
		{
			return new Complex(a.R / b, a.I / b);
		}
		/// <summary>
		/// Compares squared magnitudes from Abs: if the larger is under 1e-6 the values count as
		/// equal, otherwise the squared distance must be under 1e-7 times that larger value.
		/// </summary>
		public static bool operator ==(Complex a,Complex b)
		{
			Complex c;
			double x1;	// 精度用
			double x2;
			x1 = Abs(a);
			x2 = Abs(b);
			if (x1 < x2) x1 = x2;
			if (x1 < 0.000001)
				return true;
			else
			{
				c = a - b;
				if (Abs(c) < x1 * 0.0000001)
					return true;
				else
					return false;
			}
		}
		/// <summary>
		/// Equal to a real only when the imaginary part is within 1e-7 of zero and the real parts
		/// differ by under 1e-7, an absolute test.
		/// </summary>
		public static bool operator ==(double a, Complex b)
		{
			Complex c;
			if (System.Math.Abs(b.I) > 0.0000001)
				return false;
			else
			{
				c.R = a - b.R;
				if (System.Math.Abs(c.R) < 0.0000001)
					return true;
				else
					return false;
			}
		}
		public static bool operator ==(Complex a, double b)
		{
			Complex c;
			if (System.Math.Abs(a.I) > 0.0000001)
				return false;
			else
			{
				c.R = a.R - b;
				if (System.Math.Abs(c.R) < 0.0000001)
					return true;
				else
					return false;
			}
		}
		public static bool operator !=(Complex a,Complex b) 
		{
			return !(a == b);
		}
		public static bool operator !=(double a, Complex b) 
		{
			return !(a == b);
		}
		public static bool operator !=(Complex a, double b) 
		{
			return !(a == b);
		}
		/// <summary>
		/// Returns the squared magnitude, e.g. (3,4) gives 25; callers use it in this squared form.
		/// </summary>
		public static double Abs(Complex a)
		{
			return a.R * a.R + a.I * a.I;
		}
		public static Complex Sqrt(Complex a)
		{
			double Z;
			Z = System.Math.Sqrt(a.R * a.R + a.I * a.I);
			// Both parts come from real square roots; the imaginary part takes the sign of a.I, so
			// the result squares to a.
			return new Complex( System.Math.Sqrt((Z+a.R)/2), (a.I < 0 ? -1 : 1) * System.Math.Sqrt((Z-a.R)/2));
		}
		/// <summary>
		/// e^R times (cos I, sin I); (0, π) gives about (-1, 0).
		/// </summary>
		public static Complex Exp(Complex a)
		{
			double e;
			double i;
			e = System.Math.Exp(a.R);
			i = a.I;
			return new Complex( System.Math.Cos(i) * e, System.Math.Sin(i) * e);
		}
		/// <summary>
		/// Parts under 1e-8 are dropped as rounding noise; (3,-2) prints as "3 - 2 j".
		/// </summary>
		public override string ToString()
		{
			if (System.Math.Abs(R) < 0.00000001)		// 丸め誤差対策
				if (System.Math.Abs(I) < 0.00000001) 
					return "0" ;
				else
					return I.ToString() + " j";
			else if (System.Math.Abs(I) < 0.00000001) 
					return R.ToString() ;
			else if (I < 0)
					return R.ToString() + " - " + (-I).ToString() + " j";
			else
					return R.ToString() + " + " + I.ToString() + " j";
		}
		/// <summary>
		/// Exact comparison of both parts, unlike the tolerant ==.
		/// </summary>
		public override bool Equals(object obj)
		{
			if (obj == null || GetType() != obj.GetType())
				return false;
			Complex p = (Complex)obj;
			return R == p.R && I == p.I;
		}
		public override int GetHashCode()
		{
			// Both parts are truncated to int before xor, so (2.3, 1.9) and (2.9, 1.1) both hash
			// to 3.
			return (int)R ^ (int)I;
		}
	}
	public partial class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button button1;
		private System.Windows.Forms.Button button2;
		/// <summary>
		/// N is the degree; A holds N+1 coefficients from the highest power down and X the N
		/// estimates, so both sizes rely on N being 4.
		/// </summary>
		private int N = 4;
		private double[] A = new double[5];
		private Complex[] X = new Complex[4];
		private System.ComponentModel.Container components = null;

		public Form1()
		{
			InitializeComponent();
		}
		protected override void Dispose( bool disposing )
		{
			if( disposing && components != null )
				components.Dispose();
			base.Dispose( disposing );
		}
		#region Windows フォーム デザイナで生成されたコード 
		private void InitializeComponent()
		{
			this.button2 = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// button2
			// 
			this.button2.Location = new System.Drawing.Point(80, 8);
			this.button2.Name = "button2";
			this.button2.Size = new System.Drawing.Size(104, 24);
			this.button2.TabIndex = 0;
			this.button2.Text = "解を求める";
			this.button2.Click += new System.EventHandler(this.button2_Click);
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(288, 38);
			this.Controls.Add(this.button2);
			this.Name = "Form1";
			this.Text = "DKA法による複素数解";
			this.ResumeLayout(false);
		}
		#endregion
		 
		#region プロセス メインエントリ ポイント 
		[STAThread]
		static void Main()
		{
			Application.Run(new Form1());
		}
		#endregion
 
		/// <summary>
		/// x^4 - 9x^3 - 7x^2 - 35x + 50, rewritten on every click because 係数初期化 changes A in place.
		/// </summary>
		private void データの設定()
		{
			A[0] = 1.0;
			A[1] = -9.0;
			A[2] = -7.0;
			A[3] = -35.0;
			A[4] = +50.0;
		}
		/// <summary>
		/// Makes the polynomial monic by dividing A[1..N] by A[0]; A[0] is left as is and must not
		/// be zero.
		/// </summary>
		private void 係数初期化(double[] A, int N)	// A[1]からA[N]に対する処理
		{	
			int i;
			for (i = 1; i <= N; i++)
				A[i] /= A[0];
		}
		/// <summary>
		/// Largest N·|A[i]|^(1/i) for i = 2..N; for the sample, 4·√7 ≈ 10.58, 4·35^(1/3) ≈ 13.08,
		/// 4·50^(1/4) ≈ 10.64, so r ≈ 13.08.
		/// </summary>
		private double 初期値用半径(double[] A, int N)	
		{
			double x;					// x = n * |Ai|^(1/i)  2<= i <= n
			double max = 0.0;
			int i;
			for (i = 2; i <= N; i++)
			{
				x = N * System.Math.Pow(System.Math.Abs(A[i]), 1.0/i);
				if (x > max)
					max = x;
			}
			return max;
		}
		/// <summary>
		/// Centre -A[1]/N is the mean of the monic polynomial's roots, 2.25 here; with N = 4 the
		/// angles are 22.5°, 112.5°, 202.5° and 292.5°, so no start lies on the real axis.
		/// </summary>
		private void 初期値計算(double r, int N)	// x_i^(0) = -A[1]/N + r * exp(j(2πi/N + π/(2N)))
		{
			int i;
			for (i = 0; i < N; i++)
				X[i] = -A[1] / N + r * Complex.Exp(new Complex(0.0, 2.0 * System.Math.PI * i / N + System.Math.PI / (2.0 * N)));
		}
		/// <summary>
		/// Returns false once converged and true if iterMax+1 passes end without convergence.
		/// </summary>
		private bool DKA(double[] A, int N, double delta, int iterMax)
		{
			Complex t,num, den,temp1,temp2;	//num:分子, den:分母
			double wk,err;
			int i,j,k;
			係数初期化(A, N);										// 係数初期化
			初期値計算(初期値用半径(A, N), N);						// 初期値計算 x_i^(0)
			for (k = 0; k <= iterMax; k++)
			{
				wk = 0;
				for (i=0; i<N; i++)
				{
					den = new Complex(1.0, 0.0);					// 分母　初期化
					temp1 = new Complex(1.0, 0.0);					// 分子　初期化
					temp2 = X[i];
					// One loop does Horner evaluation of the monic polynomial at temp2 and
					// multiplies the differences to every other estimate.
					for (j=0; j<N; j++)
					{
						temp1 = temp1 * temp2 + new Complex(A[j+1], 0.0);	//temp2はx_i^k
						if (j != i)
							den *= temp2 - X[j];
					}
					num = temp1;
					t = num / den;
					// X[i] is overwritten at once, so later estimates in the same pass already use
					// it.
					X[i] =  temp2 - t;							// 近似値計算
					// Residual is the squared magnitude of the polynomial value before the update;
					// the pass's largest is tested against delta.
					err = Complex.Abs(num);
					if (err > wk)
						wk = err;
				}
				if (wk < delta)
					return false;
			}
			return true;
		}
		private void 結果表示()
		{
			string s="";
			int n=0;
			while(n < N) 
			{
				s = s + X[n].ToString() + "\n";
				n++;
			}
			MessageBox.Show(s);
		}


		private void button2_Click(object sender, System.EventArgs e)
		{
			データの設定();
			// A true result means no convergence within the iteration limit.
			if (DKA(A, N, 0.00000001, 500))
				MessageBox.Show("収斂しません");
			else
				結果表示();
		}
	}
}
