// Module1's OEM rules, MMSUnit coefficients, rod-load table reset and small
// maths, called directly on zeroed blocks whose fields sit at the byte offsets the routines read.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using eRCM_Kernel;
using Xunit;

public unsafe class KernelRoutineTests : IDisposable
{
	readonly List<IntPtr> blocks = new List<IntPtr>();
	readonly byte* u;

	public KernelRoutineTests() { u = Alloc(sizeof(MMSUnit), 0); }

	public void Dispose() => blocks.ForEach(Marshal.FreeHGlobal);

	byte* Alloc(int size, byte fill)
	{
		IntPtr p = Marshal.AllocHGlobal(size);
		blocks.Add(p);
		byte* b = (byte*)p;
		for (int i = 0; i < size; i++) b[i] = fill;
		return b;
	}

	void F(int off, float v) => *(float*)(u + off) = v;
	float G(int off) => *(float*)(u + off);
	void Near(double[] expected, params int[] offs) { for (int i = 0; i < offs.Length; i++) Assert.Equal(expected[i], G(offs[i]), 5); }
	MMSUnit* Unit(int cylinders) { *(int*)(u + 68) = cylinders; return (MMSUnit*)u; }

	// A 360-degree curve of floats at off, stepping to value v[i+1] from degree v[i].
	void Curve(int off, params float[] v)
	{
		for (int d = 0, i = 0; d < 360; d++)
		{
			while (i + 2 < v.Length && d >= v[i + 2]) i += 2;
			F(off + d * 4, v[i + 1]);
		}
	}

	static double Ratio(double p, double t) { classOEMSpecific o = default; return Module1.HeatCapacityRatio(&o, p, p, t, t); }

	[Fact]
	public void OemRulesAverageTheEndsAndPickBands()
	{
		classOEMSpecific o = default;
		Assert.Equal(1.151, Module1.HeatCapacityRatio(&o, 100, 300, 80, 240)); // averages 200 and 160
		Assert.Equal(4.0, Module1.ValueForPressureBand(&o, 250, 1, 2, 3, 4, 5, 6, 7, 8));
		Assert.Equal(0.96969697, Module1.ClearanceFactor(&o, 12), 8); // 1/(1 + 0.375/12)
	}

	[Theory]
	[InlineData(10, 100, 0.0)]
	[InlineData(20, 100, 1.1634)]
	[InlineData(10, 430, 0.0)]
	[InlineData(20, 430, 1.102)]
	[InlineData(50, 430, 1.13)]
	[InlineData(100, 430, 1.1488)]
	[InlineData(20, 440, 1.124)]
	[InlineData(30, 440, 1.12)]
	// below 15 at 450: s = 450*5/9 = 250, poly = ((s*7.678e-9 - 3.789e-5)*s + 0.07314998)*s - 1.009
	// = 15.03033875, ratio poly/(poly - 1.98586118) = 1.15223769
	[InlineData(10, 450, 1.15223769)]
	public void ChmTemperatureAndPressureBands(double avgPress, double avgTemp, double expected)
		=> Assert.Equal(expected, Ratio(avgPress, avgTemp), 8);

	[Theory]
	[InlineData(14.99, 0)]
	[InlineData(15, 1)]
	[InlineData(30, 2)]
	[InlineData(100, 3)]
	[InlineData(200, 4)]
	[InlineData(300, 5)]
	[InlineData(500, 6)]
	[InlineData(800, 7)]
	[InlineData(1000, 8)]
	public void ChnEightPressureBands(double avgPress, double expected)
	{
		classOEMSpecific o = default;
		Assert.Equal(expected, Module1.ValueForPressureBand(&o, avgPress, 1, 2, 3, 4, 5, 6, 7, 8));
	}

	[Fact]
	public void ChoIsFixedBelowTenAndMeetsTheFormulaThere()
	{
		classOEMSpecific o = default;
		Assert.Equal(0.96385542, Module1.ClearanceFactor(&o, 4)); // the formula would give 0.914
		Assert.Equal(0.96385542, Module1.ClearanceFactor(&o, 10), 8); // 1/1.0375
	}

	[Fact]
	public void DWHandGivesAreasDisplacementPerEndAndPistonCurve()
	{
		F(84, 6); F(88, 12); // stroke, rod length: crank radius 3, rod ratio 4
		F(184, 10); F(224, 2); F(264, 0); // cylinder 0: bore, crank-end rod, head-end rod
		F(188, 8); F(228, 2); F(268, 1);
		for (int d = 0; d < 360; d++) { F(90288 + d * 4, (float)(d * Math.PI / 180)); F(120536 + d * 4, (float)Math.Cos(d * Math.PI / 180)); }
		Module1.SetDWHandCoefficients(Unit(2));
		Assert.Equal(new[] { 3f, 4f, 16f }, new[] { G(90196), G(90200), G(90204) });
		Assert.Equal(25 * Math.PI, G(90208), 4); // (10^2 - 0) * pi/4
		Assert.Equal(24 * Math.PI, G(90248), 4);
		Assert.Equal(15.75 * Math.PI, G(90212), 4);
		Assert.Equal(0.27270770, G(123416), 6); // 25 pi * 6 / 1728 cubic feet
		Assert.Equal(Math.PI / 12, G(123456), 6);
		Assert.Equal(15 * Math.PI * 6 / 1728, G(123460), 6);
		// r(1 - cos t) + r^2/(4L)(1 - cos 2t): 3.375 at 90 degrees, the stroke at 180
		Assert.Equal(3.375, G(91728 + 1440 + 90 * 4), 5);
		Assert.Equal(0.5625, G(106128 + 1440 + 90 * 4), 5);
		Assert.Equal(1.0, G(106128 + 180 * 4), 5);
		Assert.Equal(0.0, G(106128), 6);
	}

	[Theory]
	[InlineData(300, 0, 3)]
	[InlineData(1270, 0, 11)] // 10.58 rounded
	[InlineData(5000, 0, 30)]
	[InlineData(1200, 5, 5)] // set half-width wins over speed
	public void SmoothingWindowFromSpeed(int speed, int configured, int expected)
	{
		*(int*)(u + 76) = speed;
		*(int*)(u + 88260) = configured;
		Module1.SmoothDWHandQuadCoefficients(Unit(1));
		Assert.Equal(expected, *(int*)(u + 120532));
	}

	[Fact]
	public void SmoothingWrapsAcrossZeroDegrees()
	{
		*(int*)(u + 76) = 300; // 7-point window
		F(384 + 1440, 7); // cylinder 1 head curve spikes at 0 degrees
		F(14784 + 359 * 4, 7); // cylinder 0 crank curve spikes at 359
		Module1.SmoothDWHandQuadCoefficients(Unit(2));
		float[] head = new float[360], crank = new float[360];
		for (int d = 0; d < 360; d++) { head[d] = G(59028 + 1440 + d * 4); crank[d] = G(73428 + d * 4); }
		foreach (int d in new[] { 357, 359, 0, 3 }) Assert.Equal(1f, head[d], 6);
		foreach (int d in new[] { 356, 4 }) Assert.Equal(0f, head[d]);
		foreach (int d in new[] { 356, 0, 2 }) Assert.Equal(1f, crank[d], 6);
		foreach (int d in new[] { 355, 3 }) Assert.Equal(0f, crank[d]);
		Assert.Equal(0f, G(59028));
	}

	[Fact]
	public void BallAreaRatiosFeedSubareaTemperatures()
	{
		F(92, 14.7f); F(104, 80); F(58948, 1.3f); // atmospheric pressure, suction temperature, k
		F(59028, 300); F(59028 + 720, 100); // head curve at 0 and 180 degrees
		F(73428, 100); F(73428 + 720, 250); // crank curve
		Module1.SetBallAreaEccentricityRatios(Unit(1));
		Assert.Equal(new[] { 300f, 100f, 250f, 100f }, new[] { G(58108), G(58188), G(58148), G(58228) });
		Assert.Equal(314.7 / 114.7, G(87828), 5);
		Assert.Equal(264.7 / 114.7, G(87868), 5);
		// r^((k-1)/k) * (80 + 459.67) - 459.67
		Module1.SetBaseBallSubareaRatios(Unit(1));
		Assert.Equal(221.5417, G(58428), 2);
		Assert.Equal(194.8780, G(58468), 2);
	}

	[Fact]
	public void EccentricityRatiosAtCurveCrossings()
	{
		for (int c = 0; c < 2; c++)
			for (int d = 0; d < 360; d++) F(106128 + c * 1440 + d * 4, d / 1000f); // piston position
		// cylinder 0: steps cross between whole degrees, the piston position at the crossing is kept
		Curve(59028, 0, 10, 30, 1, 200, 10);
		Curve(73428, 0, 1, 50, 10, 250, 1);
		// cylinder 1: the curve average lies on the near side, the two positions are averaged
		Curve(59028 + 1440, 0, 10, 29, 1.2f, 30, 0.6f, 180, 1, 200, 30);
		Curve(73428 + 1440, 0, 1, 50, 30, 180, 10, 249, 1.2f, 250, 0.6f);
		// cylinder 2: flat curves and piston at 0 give results floored at 0.001
		Module1.InterpolateEccentricityRatios(Unit(3));
		Near(new[] { 0.97, 0.9705, 1 }, 58348, 58352, 58356); // 1 - position, head end
		Near(new[] { 0.2, 0.1995, 0.001 }, 58268, 58272, 58276);
		Near(new[] { 0.25, 0.2495, 0.001 }, 58388, 58392, 58396);
		Near(new[] { 0.95, 0.9505, 1 }, 58308, 58312, 58316); // 1 - position, crank end
	}

	[Fact]
	public void QuadraticCoefficientsPerEndAndMean()
	{
		F(58948, 1.25f); F(87828, 2); F(87868, 4);
		F(58348, 0.9f); F(58268, 0.3f); F(58388, 0.2f); F(58308, 0.1f);
		Module1.SetQuadraticCoefficients(Unit(1));
		// (1 - 0.9)/(2^0.8 - 1), (0.5^0.8 - 0.3)/(1 - 0.5^0.8), and the same with ratio 4
		Near(new[] { 0.134934, 0.644540, 0.389737 }, 58748, 58828, 58668);
		Near(new[] { 0.393811, 0.343037, 0.368424 }, 58788, 58868, 58708);
	}

	[Fact]
	public void EccentricHandKeepsTheSmallerCapacityAndTheRatio()
	{
		F(84, 6); F(184, 10); F(224, 2); *(int*)(u + 76) = 1000;
		F(92, 14.7f); F(96, 14.65f); F(100, 60); F(104, 80); F(88068, 1);
		// head end: suction 100 psig, VE 0.8, Z 0.98; discharge 300 psig at 200 F, VE 0.7, Z 0.95
		F(58348, 0.8f); F(58188, 100); F(87908, 0.98f); F(58268, 0.7f); F(58108, 300); F(58428, 200); F(87988, 0.95f);
		// crank end: the discharge estimate is the smaller
		F(58388, 0.8f); F(58228, 100); F(87948, 0.98f); F(58308, 0.2f); F(58148, 250); F(58468, 220); F(88028, 1);
		Module1.SetEccentricHandCoefficients(Unit(1));
		// VE * displacement * rpm * 0.00144 * (p + 14.7)/14.65 * 519.67/(T + 459.67) / Z
		Assert.Equal(2.416846, G(58588), 4);
		Assert.Equal(0.493577, G(58508), 5);
		Assert.Equal(1.041614, G(58628), 4);
		Assert.Equal(2.227477, G(58548), 4);
	}

	[Fact]
	public void ChlZeroesItsTablesAndNothingElse()
	{
		byte* b = Alloc(sizeof(classNetRodLoads), 0xA5);
		Module1.ClearRodLoadTables((classNetRodLoads*)b);
		// zeroed spans [from, to): the 361-step columns, scalars, row tables, small blocks, flag
		int[] zero = { 0, 20316, 20320, 55824, 55856, 55920, 55932, 55933, 55936, 55940, 55944, 278337 };
		for (int i = 0, s = 0; i < sizeof(classNetRodLoads); i++)
		{
			while (s < zero.Length && i >= zero[s + 1]) s += 2;
			bool inSpan = s < zero.Length && i >= zero[s];
			if (b[i] != (inSpan ? 0 : 0xA5)) Assert.Fail($"byte {i} is {b[i]}");
		}
	}

	[Fact]
	public void SmallMaths()
	{
		Assert.Equal(2f, Module1.CubeRootStep(2, 8)); // fixed point of the cube-root step
		Assert.Equal(1.7f, Module1.CubeRootStep(1, 8), 6); // (1 + 16) * 1 / (2 + 8)
		Assert.Equal(1024.0, Module1.PowInt(2, 10));
		Assert.Equal(0.25, Module1.PowInt(2, -2));
		Assert.Equal(2.5, Module1.cjr(3f, 2.5));
		Assert.Equal(2.0, Module1.cjr(float.NaN, 2)); // fmin returns the other argument
	}

	[Fact]
	public void FloatWrappersAndPlacementNew()
	{
		Assert.Equal(new[] { 1f, 0f, 8f, 1f }, new[] { Module1.cosf(0), Module1.logf(1), Module1.powf(2, 3), Module1.sinf((float)(Math.PI / 2)) });
		Assert.Equal(new[] { 1f, 0f, 8f, 1f }, new[] { Module1.cos(0f), Module1.log(1f), Module1.pow(2f, 3f), Module1.sin((float)(Math.PI / 2)) });
		Assert.Equal(0.5f, Module1.cos((float)(Math.PI / 3)), 6);
		Assert.True(u == Module1.@new(4, u, default(p.__clr_placement_new_t)));
	}
}
