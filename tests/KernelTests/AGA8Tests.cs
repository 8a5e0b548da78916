// AGA8 detail compressibility (classZMethods) through LoadComponentTables, LoadMixComponents,
// ComputeMixTerms, BracketDensity, PressureFromDensity, CompressibilityFactor and
// ComponentMolarMass.
using System;
using System.Runtime.InteropServices;
using eRCM_Kernel;
using Xunit;

public unsafe class AGA8Tests : IDisposable
{
	readonly classZMethods* z;

	public AGA8Tests()
	{
		z = (classZMethods*)Marshal.AllocHGlobal(sizeof(classZMethods));
		for (int i = 0; i < sizeof(classZMethods); i++)
			((byte*)z)[i] = 0;
	}

	public void Dispose() => Marshal.FreeHGlobal((IntPtr)z);

	// Selects the mix, fills the tables and copies the components (report ids) with their fractions.
	void Gas(int mix, int[] ids, double[] x)
	{
		*(int*)((byte*)z + 21456) = mix;
		Module1.LoadComponentTables(z);
		int[] cid = new int[ids.Length + 1];
		for (int i = 0; i < ids.Length; i++)
		{
			cid[i + 1] = ids[i];
			z->MoleFractions[mix * 22 + i + 1] = x[i];
		}
		fixed (int* c = cid)
			Module1.LoadMixComponents(z, ids.Length, c);
	}

	// Z at (T in K, P in MPa): BracketDensity's bracket must hold P, then bisection on
	// PressureFromDensity inside it.
	double Z(double t, double p)
	{
		int code = 0, liquid = 0;
		double rho = 0, low = 0, high = 0, pLow = 0, pHigh = 0;
		Module1.ComputeMixTerms(z, t, *(int*)((byte*)z + 21456));
		Module1.BracketDensity(z, &code, t, p, &rho, &low, &high, &pLow, &pHigh, &liquid);
		Assert.Equal(0, code);
		Assert.True(low < high && pLow < p && p < pHigh);
		Assert.Equal(pHigh, Module1.PressureFromDensity(z, high, t), 12);
		for (int i = 0; i < 100; i++)
		{
			double mid = 0.5 * (low + high);
			if (Module1.PressureFromDensity(z, mid, t) > p) high = mid; else low = mid;
		}
		Assert.Equal(p, Module1.PressureFromDensity(z, low, t), 9);
		return Module1.CompressibilityFactor(z, low, t);
	}

	[Fact]
	public void CompressibilityMatchesPublishedValues()
	{
		// Pure methane against the reference equation of Setzmann and Wagner (1991); the report
		// gives 0.1 % uncertainty in this range.
		Gas(0, new[] { 1 }, new[] { 1.0 });
		foreach (var (t, p, zRef) in new[] { (250.0, 5.0, 0.836018), (275.0, 8.0, 0.824802), (300.0, 10.0, 0.855551), (350.0, 12.0, 0.923166) })
			Assert.InRange(Z(t, p) / zRef - 1.0, -0.001, 0.001);

		// The 21-component natural gas of AGA Report No. 8 Part 1 (2017), in its own component
		// order, at 400 K and 50 MPa: Z = 1.17380136 (DETAIL equation, unchanged since 1994).
		int[] ids = { 1, 2, 3, 4, 5, 11, 12, 13, 14, 15, 16, 17, 18, 19, 8, 10, 9, 6, 7, 20, 21 };
		double[] x = { 0.77824, 0.02, 0.06, 0.08, 0.03, 0.0015, 0.003, 0.0005, 0.00165, 0.00215, 0.00088,
			0.00024, 0.00015, 0.00009, 0.004, 0.005, 0.002, 0.0001, 0.0025, 0.007, 0.001 };
		Gas(3, ids, x);
		Assert.Equal(1.17380136, Z(400.0, 50.0), 7);
	}

	[Fact]
	public void PressureThatStopsRisingGivesCode1AndMarksLiquid()
	{
		// Methane at 150 K is below its critical temperature: at 3 MPa (above the vapour
		// pressure) the isotherm turns over before reaching P.
		Gas(1, new[] { 1 }, new[] { 1.0 });
		int code = 0, liquid = 1;
		double rho = 0, low = 0, high = 0, pLow = 0, pHigh = 0;
		Module1.ComputeMixTerms(z, 150.0, 1);
		Module1.BracketDensity(z, &code, 150.0, 3.0, &rho, &low, &high, &pLow, &pHigh, &liquid);
		Assert.Equal(1, code);
		Assert.Equal(-1, liquid);
		Assert.True(rho > 0 && Module1.PressureFromDensity(z, rho, 150.0) < 3.0);
	}

	[Fact]
	public void MolarMassIndexIsClampedTo0Through20()
	{
		int n = -3;
		Assert.Equal(16.043, Module1.ComponentMolarMass(z, &n));
		Assert.Equal(0, n);
		n = 25;
		Assert.Equal(39.948, Module1.ComponentMolarMass(z, &n));
		Assert.Equal(20, n);
	}
}
