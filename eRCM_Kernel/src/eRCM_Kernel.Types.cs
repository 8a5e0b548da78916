// Kernel classes that Module1 reads and writes through pointers. The decompiled routines reach
// their data by fixed byte offsets of the 32-bit build, so each class here is an opaque block of
// that size; named fields stand only where the code names them.
using System.Runtime.InteropServices;

namespace eRCM_Kernel
{
	[StructLayout(LayoutKind.Sequential, Size = 4)]
	public struct classMain
	{
		[StructLayout(LayoutKind.Sequential, Size = 84)]
		public struct ProSimDataTable { }
	}

	[StructLayout(LayoutKind.Explicit, Size = 146232)]
	public unsafe partial struct classZMethods
	{
		/// <summary>Mole fractions of the seven mixes, 22 slots a mix, 1-based like the per-mix component
		/// copies that LoadMixComponents makes (slot i is the mix's i-th component); ComputeMixTerms reads
		/// them.</summary>
		[FieldOffset(145000)]
		public fixed double MoleFractions[7 * 22];

		[StructLayout(LayoutKind.Sequential, Size = 12)]
		public struct ProSimPreCalcAllDataType { }

		[StructLayout(LayoutKind.Sequential, Size = 4)]
		public struct ProSimPreCalcDataType { }

		[StructLayout(LayoutKind.Sequential, Size = 104)]
		public struct ProSimPreCalcDataType2 { }
	}

	[StructLayout(LayoutKind.Sequential, Size = 4)]
	public struct classKernel { }

	[StructLayout(LayoutKind.Sequential, Size = 278340)]
	public unsafe struct classNetRodLoads
	{
		public classMain* TheClassMainObj;
		public classGenericFunctions* TheClassGenericFunctions;
		public classKernel* TheClassKernelObj;
	}

	[StructLayout(LayoutKind.Sequential, Size = 4)]
	public struct classGenericFunctions { }

	public unsafe struct classMethodologies
	{
		public classMain* TheClassMainObj;
		public classKernel* TheClassKernelObj;
		public classNetRodLoads* TheClassNetRodLoadsObj;
		public classOEMSpecific* TheClassOEMSpecific;
		public classGenericFunctions* TheClassGenericFunctions;
		public classZMethods* TheclassZMethodsObj;
	}

	[StructLayout(LayoutKind.Sequential, Size = 8)]
	public struct classOEMSpecific { }

	[StructLayout(LayoutKind.Sequential, Size = 8)]
	public struct classStonerExports { }

	[StructLayout(LayoutKind.Sequential, Size = 123500)]
	public struct MMSUnit { }

	/// <summary>The wrapper's first word holds its stream-calculator reference.</summary>
	[StructLayout(LayoutKind.Sequential, Size = 4)]
	public struct ProSimLibWrapper { }

	/// <summary>A 4-byte gcroot slot that keeps the stream calculator alive.</summary>
	[StructLayout(LayoutKind.Sequential, Size = 4)]
	public struct ProSimLibRef { }
}
