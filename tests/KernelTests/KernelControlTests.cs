// A unit loaded from its .rvf file through eRCM_KernelControl, its ranges and its flow.
using System;
using System.Collections.Generic;
using System.IO;
using eRCM_Kernel;
using Xunit;

public unsafe class KernelControlTests : IDisposable
{
	/// <summary>
	/// Each Flow row belongs to one suction value and each column to one discharge value, so
	/// CalcFlow(100, 800) reads 7.1 from row 2, column 2.
	/// </summary>
	const string UnitA = "Stage=2\nSuction=50,100,150\nDischarge=600,800,1000\nFlow=4.1,3.8,3.4\nFlow=7.6,7.1,6.5\nFlow=11.0,10.3,9.5\n";
	/// <summary>
	/// Every temp file a test writes is deleted in Dispose.
	/// </summary>
	readonly List<string> files = new List<string>();

	string Write(string text)
	{
		string path = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".rvf");
		File.WriteAllText(path, text);
		files.Add(path);
		return path;
	}

	public void Dispose() => files.ForEach(File.Delete);

	[Fact]
	public void LoadsUnitAndInterpolatesInsideCell()
	{
		var unit = new eRCM_KernelControl();
		Assert.Matches(@"^\d+\.\d+\.\d+\.\d+$", unit.KernelVersion());
		unit.LoadRvfFile(Write(UnitA));
		Assert.True(unit.IsLoaded);
		Assert.Equal(2, unit.Stage);
		// RangeInfo's first argument picks suction (1) or discharge (2), and its second picks the
		// lowest (1) or highest (2) value.
		Assert.Equal(new[] { 50f, 150f, 600f, 1000f }, new[] { unit.RangeInfo(1, 1), unit.RangeInfo(1, 2), unit.RangeInfo(2, 1), unit.RangeInfo(2, 2) });
		// suction 60 is 0.2 of 50..100, discharge 750 is 0.75 of 600..800
		Assert.Equal((4.1 * 0.8 + 7.6 * 0.2) * 0.25 + (3.8 * 0.8 + 7.1 * 0.2) * 0.75, unit.CalcFlow(60f, 750f), 4);
	}

	[Fact]
	public void GridPointsGiveTableValuesIncludingUpperEdges()
	{
		var unit = new eRCM_KernelControl();
		unit.LoadRvfFile(Write(UnitA));
		Assert.Equal(7.1f, unit.CalcFlow(100f, 800f), 4);
		// The table's top corner still counts as inside.
		Assert.Equal(9.5f, unit.CalcFlow(150f, 1000f), 4);
	}

	[Fact]
	public void OutsideTableOrWithoutFileFlowIsZero()
	{
		var unit = new eRCM_KernelControl();
		Assert.Equal(0f, unit.CalcFlow(100f, 800f));
		Assert.Equal(0f, unit.RangeInfo(1, 1));
		unit.LoadRvfFile(Write(UnitA));
		// Just below the lowest suction or just above the highest discharge, the flow is 0.
		Assert.Equal(0f, unit.CalcFlow(49.9f, 800f));
		Assert.Equal(0f, unit.CalcFlow(100f, 1000.1f));
		Assert.Throws<ArgumentOutOfRangeException>(() => unit.RangeInfo(3, 1));
	}

	/// <summary>
	/// The cases are one Flow row for two suction values, falling suction, a single suction value,
	/// a short row, letters in a number, stage 6, no Stage line, no table, a line without '=', and
	/// no file at all.
	/// </summary>
	[Theory]
	[InlineData("Stage=1\nSuction=50,100\nDischarge=600,800\nFlow=4,3\n")]
	[InlineData("Stage=1\nSuction=100,50\nDischarge=600,800\nFlow=4,3\nFlow=7,6\n")]
	[InlineData("Stage=1\nSuction=50\nDischarge=600,800\nFlow=4,3\n")]
	[InlineData("Stage=1\nSuction=50,100\nDischarge=600,800\nFlow=4,3\nFlow=7\n")]
	[InlineData("Stage=1\nSuction=50,1OO\nDischarge=600,800\nFlow=4,3\nFlow=7,6\n")]
	[InlineData("Stage=6\nSuction=50,100\nDischarge=600,800\nFlow=4,3\nFlow=7,6\n")]
	[InlineData("Suction=50,100\nDischarge=600,800\nFlow=4,3\nFlow=7,6\n")]
	[InlineData("Stage=1\nSpeed=900\n")]
	[InlineData("Stage 1\n")]
	[InlineData(null)]
	public void MissingOrMalformedFileThrowsAndKeepsUnit(string text)
	{
		var unit = new eRCM_KernelControl();
		unit.LoadRvfFile(Write(UnitA));
		string path = text == null ? Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".rvf") : Write(text);
		Assert.IsType(text == null ? typeof(FileNotFoundException) : typeof(FormatException), Record.Exception(() => unit.LoadRvfFile(path)));
		// A failed load leaves the unit that was loaded before it in place.
		Assert.Equal(2, unit.Stage);
		Assert.Equal(7.1f, unit.CalcFlow(100f, 800f), 4);
	}

	[Fact]
	public void CgfHandlesZeroWidthAndReversedSpans()
	{
		double t;
		// A zero-width span gives 0 for its own value, and -1 with false for a value outside it; a
		// reversed span 20..10 still puts 15 at 0.5.
		Assert.True(Module1.FractionBetween(null, 10.0, 10.0, 10.0, &t));
		Assert.Equal(0.0, t);
		Assert.False(Module1.FractionBetween(null, 11.0, 10.0, 10.0, &t));
		Assert.Equal(-1.0, t);
		Assert.True(Module1.FractionBetween(null, 15.0, 20.0, 10.0, &t));
		Assert.Equal(0.5, t);
	}
}
