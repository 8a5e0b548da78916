// The stream-calculator wrapper (ProSimLibWrapper, Module1.UnitAndStreamWrapper.cs) over the SFAStreamCalculator stand-in.
using System;
using System.Runtime.InteropServices;
using eRCM_Kernel;
using Xunit;

public unsafe class WrapperTests : IDisposable
{
	[DllImport("libc")] static extern void* mmap(void* addr, nuint length, int prot, int flags, int fd, nint offset);
	[DllImport("libc")] static extern int mincore(void* addr, nuint length, byte* vec);

	// The wrapper's first word is a 32-bit pointer to its gcroot slot, so the slot must lie below
	// 2 GB, which libc malloc does not give in this 64-bit process. The slot is therefore laid out
	// as glibc lays out a block it took from mmap (size word 4096 with the IS_MMAPPED bit 2 before
	// the block) on a page mapped with MAP_32BIT: the libc free in DestroyProSimLibWrapper then
	// unmaps the page, and every test ends through DestroyProSimLibWrapper.
	// PROT_READ|PROT_WRITE; MAP_32BIT|MAP_ANONYMOUS|MAP_PRIVATE.
	readonly byte* page = (byte*)mmap(null, 4096, 3, 0x40 | 0x20 | 0x02, -1, 0);
	bool destroyed;

	ProSimLibWrapper* W => (ProSimLibWrapper*)(page + 32);
	SFAStreamCalculator.SFAStreamCalculator Calc => Module1.diq(*(int*)W);

	public WrapperTests()
	{
		Assert.InRange((long)page, 1, int.MaxValue);
		*(long*)(page + 8) = 4096 | 2;
		msclr.uv* slot = (msclr.uv*)(page + 16);
		OnThread(() => slot->handle = (int)GCHandle.ToIntPtr(GCHandle.Alloc(new SFAStreamCalculator.SFAStreamCalculator())));
		*(int*)W = (int)(page + 16);
	}

	public void Dispose()
	{
		if (!destroyed)
			Module1.DestroyProSimLibWrapper(W);
	}

	// The calculator is made and watched on threads of their own, so that no stale word on the
	// test's stack keeps it alive once its handle is freed (Mono scans stacks conservatively).
	static void OnThread(Action action)
	{
		var thread = new System.Threading.Thread(action.Invoke);
		thread.Start();
		thread.Join();
	}

	WeakReference Watch()
	{
		WeakReference w = null;
		OnThread(() => w = new WeakReference(Calc));
		return w;
	}

	[Fact]
	public void StateSetThroughTheWrapperReadsBackWithinTheTruncatedFactorsDrift()
	{
		Module1.SetTempF(W, 212.0);
		Assert.Equal(373.14, Calc.CalculationTemperature, 9);
		Assert.Equal(32.0 + 180.0 * 0.9999, Module1.GetTempF(W), 9); // 0.5555 * 1.8 = 0.9999
		Module1.SetTempF(W, 32.0);
		Assert.Equal(32.0, Module1.GetTempF(W), 9);
		Module1.SetPressPSIG(W, 0.0, 14.696);
		Assert.Equal(1.0, Calc.CalculationPressure, 4);
		Module1.SetPressPSIG(W, 100.0, 14.696);
		Assert.Equal(100.0, Module1.GetPressPSIG(W, 14.696), 9);
		Assert.Equal(100.696, Module1.GetPressPSIG(W, 14.0), 9); // gauge against the atmosphere given
		Module1.SetFlowMMSCFD(W, 1.0, 20.0, 14.7, 520.0);
		Assert.Equal(49.7857, Calc.CalculationFlowrate, 3);
		Assert.Equal(1.0, Module1.GetFlowMMSCFD(W, 20.0, 14.7, 520.0), 5);
	}

	[Fact]
	public void ConversionsGoBothWaysByFromUnitOnly()
	{
		Assert.Equal(1.0, Module1.ConvertPressure(W, 0, 7, 14.696, 0.0), 4);
		Assert.Equal(0.0, Module1.ConvertPressure(W, 1, 0, 14.696, 1.0), 2);
		Assert.Equal(50.0, Module1.ConvertPressure(W, 1, 0, 14.696, Module1.ConvertPressure(W, 0, 1, 14.696, 50.0)), 9);
		Assert.Equal(373.14, Module1.ConvertTemperature(W, 0, 1, 212.0), 9);
		Assert.Equal(212.0, Module1.ConvertTemperature(W, 1, 0, 373.15), 9);
		// MMscfd to kmol-scale flow: MW cancels, so 16 and 20 give the same value
		double flow = Module1.ConvertFlow(null, 0, 1, 16.0, 14.7, 520.0, 1.0);
		Assert.Equal(Module1.ConvertFlow(null, 0, 1, 20.0, 14.7, 520.0, 1.0), flow, 9);
		Assert.Equal(2.0, Module1.ConvertFlow(null, 1, 0, 16.0, 14.7, 520.0, 2.0 * flow), 5);
		// at lower base pressure the same standard volume holds less gas
		Assert.Equal(flow / 2.0, Module1.ConvertFlow(null, 0, 1, 16.0, 7.35, 520.0, 1.0), 9);
	}

	[Fact]
	public void WaterVaporPressureIsZeroBelowFreezingAndOneAtmosphereAtBoiling()
	{
		Assert.Equal(0.0, Module1.GetWaterVaporPressure(W, 31.99));
		Assert.Equal(0.08852, Module1.GetWaterVaporPressure(W, 32.0), 5);
		Assert.Equal(14.7, Module1.GetWaterVaporPressure(W, 212.0), 1);
	}

	[Fact]
	public void NumericalParametersReachTheCalculator()
	{
		Module1.SetConvergenceCriterion(W, 1e-9);
		Module1.SetNonEvolutionCriterion(W, 2e-9);
		Module1.SetIterationMaximumNumber(W, 250);
		Module1.SetBranchingCriterion(W, 0.5);
		Module1.SetFlashIsLLV(W, true);
		var p = Calc.NumericalParameters;
		Assert.Equal(new[] { 1e-9, 2e-9, 250, 0.5 }, new[] { p.ConvergenceCriterion, p.NonEvolutionCriterion, p.IterationMaximumNumber, p.BranchingCriterion });
		Assert.Equal(new[] { 1e-9, 2e-9, 250, 0.5 }, new[] { Module1.GetConvergenceCriterion(W), Module1.GetNonEvolutionCriterion(W), Module1.GetIterationMaximumNumber(W), Module1.GetBranchingCriterion(W) });
		Assert.True(Calc.FlashIsLLV);
	}

	[Fact]
	public void GasPropertiesFollowTheStateSet()
	{
		Module1.SetTempF(W, 60.0);
		Module1.SetPressPSIG(W, 0.0, 14.696);
		Assert.Equal(16.043, Module1.GetMolecularWeight(W));
		Assert.False(Module1.HasWater(W));
		Assert.Equal(0.6772, Module1.GetGasDensity(W), 3); // methane at standard conditions
		double[] before = { Module1.GetGasDensity(W), Module1.GetGasMassEntropy(W), Module1.GetGasMassEnthalpy(W), Module1.GetGasDynamicViscosity(W), Module1.GetGasThermalConductivity(W) };
		Module1.SetPressPSIG(W, 14.696, 14.696); // twice the absolute pressure
		Assert.Equal(2.0 * before[0], Module1.GetGasDensity(W), 9);
		Assert.Equal(before[1] - 8.314462618 / 16.043 * Math.Log(2.0), Module1.GetGasMassEntropy(W), 9);
		Assert.Equal(before[2], Module1.GetGasMassEnthalpy(W));
		Assert.Equal(before[3], Module1.GetGasDynamicViscosity(W));
		Assert.Equal(before[4], Module1.GetGasThermalConductivity(W));
	}

	[Fact]
	public void DestroyReleasesTheCalculatorAndTheSlot()
	{
		WeakReference calculator = Watch();
		Module1.DestroyProSimLibWrapper(W);
		destroyed = true;
		byte resident;
		Assert.Equal(-1, mincore(page, 4096, &resident)); // the slot's page is unmapped
		GC.Collect();
		GC.WaitForPendingFinalizers();
		Assert.False(calculator.IsAlive);
		int nothing = 0;
		Module1.DestroyProSimLibWrapper((ProSimLibWrapper*)&nothing); // a null reference owns nothing
	}
}
