// Stand-in for the outside SFAStreamCalculator stream calculator, which can't be had here. It
// keeps only the members the kernel's ProSimLibWrapper calls and computes its gas properties
// from the state it was given, treating the stream as an ideal gas.
using System;

namespace SFAStreamCalculator
{
	public class NumericalParameters
	{
		public double ConvergenceCriterion = 1e-6;
		public double NonEvolutionCriterion = 1e-8;
		public int IterationMaximumNumber = 100;
		public double BranchingCriterion = 1e-3;
	}

	public class SFAStreamCalculator
	{
		const double GasConstant = 8.314462618; // J/(mol K)
		const double HeatCapacityRatio = 1.3;
		const double ReferenceTemperature = 298.15; // K

		/// <summary>Molar mass of the stream in g/mol; pure methane unless set.</summary>
		public double MolecularWeight = 16.043;
		public bool Water;
		public bool FlashIsLLV;
		/// <summary>K.</summary>
		public double CalculationTemperature = ReferenceTemperature;
		/// <summary>atm.</summary>
		public double CalculationPressure = 1.0;
		/// <summary>kg/h.</summary>
		public double CalculationFlowrate;
		public NumericalParameters NumericalParameters = new NumericalParameters();

		public double GlobalMolecularWeight() => MolecularWeight;

		public bool HasWater() => Water;

		double SpecificGasConstant => GasConstant / MolecularWeight; // kJ/(kg K)

		double HeatCapacity => SpecificGasConstant * HeatCapacityRatio / (HeatCapacityRatio - 1.0); // kJ/(kg K)

		/// <summary>kg/m3, from p = rho R T.</summary>
		public double GasDensity() => CalculationPressure * 101325.0 / (SpecificGasConstant * 1000.0 * CalculationTemperature);

		/// <summary>kJ/kg, relative to the reference temperature.</summary>
		public double GasMassEnthalpy() => HeatCapacity * (CalculationTemperature - ReferenceTemperature);

		/// <summary>kJ/(kg K), relative to the reference temperature and 1 atm.</summary>
		public double GasMassEntropy() => HeatCapacity * Math.Log(CalculationTemperature / ReferenceTemperature) - SpecificGasConstant * Math.Log(CalculationPressure);

		/// <summary>Pa s, a power law in temperature scaled by the molar mass.</summary>
		public double GasDynamicViscosity() => 1.1e-5 * Math.Pow(CalculationTemperature / 293.15, 0.7) * Math.Sqrt(MolecularWeight / 16.043);

		/// <summary>W/(m K), by Eucken's relation.</summary>
		public double GasThermalConductivity() => GasDynamicViscosity() * 1000.0 * (HeatCapacity + 1.25 * SpecificGasConstant);
	}
}
