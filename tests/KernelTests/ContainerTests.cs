// The kernel's containers (Module1.Containers.cs, Module1.ContainerStorage.cs, Module1.KernelClasses.cs and Module1.Support.cs): growth, allocation,
// moves, range set-up, destruction and the string helpers, on blocks from the kernel's own allocators.
using System;
using eRCM_Kernel;
using std;
using Xunit;

public unsafe class ContainerTests
{
	/// <summary>A wide string built as the kernel builds one: empty and short, then appended to.</summary>
	static dx Wide(string text)
	{
		dx s = default;
		// _Myres 7 marks the short in-place buffer, which Wide("abc") is still using afterwards.
		s._Myres = 7;
		foreach (char c in text)
			Module1.ayu(&s, c);
		return s;
	}

	static string Text(dx* s) => new string(Module1.drb((gx*)s), 0, (int)s->_Mysize);

	/// <summary>Releases a block through the kernel's own release, which picks malloc or blq by its size.</summary>
	static void Release(void* block, long bytes)
	{
		// Only the two ends count: _Myend lies bytes past the start, so btu sees the block's byte
		// size.
		var range = new ip { _Myfirst = (float*)block, _Myend = (float*)((byte*)block + bytes) };
		Module1.btu(&range);
	}

	static void Release(dx* s)
	{
		// A heap string holds _Myres + 1 wide characters at 2 bytes each, while a short one owns
		// no block.
		if (s->_Myres > 7)
			Release(*(void**)s, (s->_Myres + 1) * 2);
	}

	[Fact]
	public void GrowthTakesHalfAgainOrTheRequestUpToTheMaximum()
	{
		var d = new mt { _Myfirst = (double*)4096, _Myend = (double*)4096 + 10 };
		// Capacity 10 plus half is 15, which is enough for 12; a request of 20 exceeds 15 and is
		// taken as it is.
		Assert.Equal(15u, Module1.cag(&d, 12));
		Assert.Equal(20u, Module1.cag(&d, 20));
		d._Myend = d._Myfirst + 400000000;
		// Half again would be 600000000, which is past 536870911, the largest count of 8-byte
		// elements whose byte size fits 32 bits.
		Assert.Equal(536870911u, Module1.cag(&d, 400000001));
		var s = new im { _Myfirst = (dx*)4096, _Myend = (dx*)4096 + 10 };
		Assert.Equal(15u, Module1.cao(&s, 12));
		Assert.Equal(20u, Module1.cao(&s, 20));
		s._Myend = s._Myfirst + 150000000;
		// 150000000 plus half is 225000000, which passes the 24-byte maximum of 178956970, so it
		// is clamped.
		Assert.Equal(178956970u, Module1.cao(&s, 150000001));
	}

	[Fact]
	public void PushBackAndResizePastCapacityMoveTheValuesToAGrownBlock()
	{
		mt d = default;
		// caf reserves 10, so the eleventh bry grows the block to 15.
		Module1.caf(&d, 10);
		for (double v = 0; v < 11; v++)
			Module1.bry(&d, &v);
		Assert.Equal(new long[] { 11, 15 }, new[] { d._Mylast - d._Myfirst, d._Myend - d._Myfirst });
		// 30 exceeds 15 plus half (22), so the request itself becomes the capacity, and the new
		// elements come out as 0.
		Module1.brw(&d, 30, null);
		Assert.Equal(new long[] { 30, 30 }, new[] { d._Mylast - d._Myfirst, d._Myend - d._Myfirst });
		Assert.Equal(new[] { 0.0, 10.0, 0.0 }, new[] { d._Myfirst[0], d._Myfirst[10], d._Myfirst[29] });
		// Shrinking moves only _Mylast, so the block stays at 30 * 8 = 240 bytes.
		Module1.brw(&d, 5, null);
		Assert.Equal(new long[] { 5, 30 }, new[] { d._Mylast - d._Myfirst, d._Myend - d._Myfirst });
		Release(d._Myfirst, 240);
	}

	[Fact]
	public void ZeroCountsGiveNullAndBlocksFrom4096BytesComeAligned()
	{
		Assert.True(Module1.cbu(null, 0) == null && Module1.cby(null, 0) == null && Module1.bxj(null, 0) == null);
		Assert.True(Module1.bwj(null, 0) == null && Module1.bwo(null, 0) == null && Module1.bwt(null, 0) == null && Module1.bwz(null, 0) == null);
		// Each request reaches 4096 bytes, including 171 * 24 = 4104 and 49 * 84 = 4116. Such
		// blocks must be 32-byte aligned, and writing the last byte shows each block has its full
		// size.
		void*[] blocks = { Module1.cbu(null, 512), Module1.cby(null, 171), Module1.bxj(null, 1024), Module1.bwz(null, 49), Module1.bwt(null, 2048) };
		long[] bytes = { 4096, 4104, 4096, 4116, 4096 };
		for (int i = 0; i < blocks.Length; i++)
		{
			Assert.Equal(0, (long)blocks[i] & 31);
			((byte*)blocks[i])[bytes[i] - 1] = 1;
			Release(blocks[i], bytes[i]);
		}
		double* small = Module1.cbu(null, 511);
		small[510] = 1;
		Release(small, 4088);
	}

	[Fact]
	public void CountsPastTheMaximumRaiseTheLengthError()
	{
		Assert.Equal(536870911u * 8, Module1.ccf(536870911));
		Assert.Equal(178956970u * 24, Module1.cch(178956970));
		// Each count is the first one past its limit: 536870912 doubles would be exactly 2^32
		// bytes, and 51130564 of bwz's 84-byte elements would pass it.
		foreach (Action tooLong in new Action[] {
			() => Module1.cbu(null, 536870912), () => Module1.cby(null, 178956971), () => Module1.ccf(536870912),
			() => Module1.cch(178956971), () => Module1.bwj(null, 357913942), () => Module1.bwo(null, 1073741824),
			() => Module1.bwt(null, 2147483648), () => Module1.bwz(null, 51130564), () => Module1.bxj(null, 1073741824) })
			Assert.Throws<InvalidOperationException>(tooLong);
	}

	[Fact]
	public void MovesHandOverTheThreePointersAndLeaveTheSourceEmpty()
	{
		float* block = Module1.bxj(null, 4);
		var from = new ip { _Myfirst = block, _Mylast = block + 2, _Myend = block + 4 };
		ip to;
		// ccq copies the three pointers and nulls the source, so the block keeps a single owner.
		Module1.ccq(&to, &from);
		Assert.True(to._Myfirst == block && to._Mylast == block + 2 && to._Myend == block + 4);
		Assert.True(from._Myfirst == null && from._Mylast == null && from._Myend == null);
		// outer borrows the same address, and taken is never released because to already owns the
		// block.
		var outer = new oj { _Myfirst = (oo*)block, _Mylast = (oo*)block, _Myend = (oo*)block + 1 };
		oj taken;
		Module1.ccl(&taken, &outer);
		Assert.True(taken._Myend == (oo*)block + 1 && outer._Myfirst == null && outer._Myend == null);
		Module1.btu(&to);
		Assert.True(to._Myfirst == null && to._Mylast == null && to._Myend == null);
	}

	[Fact]
	public void RangesStartEmptyAtTheDestinationAndCatchUpWhenDone()
	{
		float* dest = stackalloc float[4];
		ml full;
		Module1.ceg(&full, dest, dest + 1, dest + 4);
		Assert.True(full._Myfirst == dest && full._Mylast == dest + 1 && full._Myend == dest + 4);
		oi building;
		// bzj starts the range empty at dest and keeps the allocator pointer in _Al.
		Module1.bzj(&building, dest, (iw*)&full);
		Assert.True(building._Myfirst == dest && building._Mylast == dest && building._Al == (iw*)&full);
		building._Mylast = dest + 3;
		// bzh returns how far building got and moves _Myfirst up to that point.
		Assert.True(Module1.bzh(&building) == dest + 3 && building._Myfirst == dest + 3);
	}

	[Fact]
	public void DestroyingAVectorOfVectorsReleasesEveryBlock()
	{
		var outer = new io { _Myfirst = (ip*)Module1.@new(72) };
		outer._Mylast = outer._Myend = outer._Myfirst + 3;
		// A 12-byte block and a 4096-byte block take both release paths; the third range is empty.
		outer._Myfirst[0] = new ip { _Myfirst = Module1.bxj(null, 3) };
		outer._Myfirst[1] = new ip { _Myfirst = Module1.bxj(null, 1024) };
		outer._Myfirst[2] = default;
		for (int i = 0; i < 2; i++)
			outer._Myfirst[i]._Mylast = outer._Myfirst[i]._Myend = outer._Myfirst[i]._Myfirst + (i == 0 ? 3 : 1024);
		// cci nulls each range in [first, last) and leaves the outer 72-byte block for cbz.
		Module1.cci(outer._Myfirst, outer._Mylast, null);
		for (int i = 0; i < 3; i++)
			Assert.True(outer._Myfirst[i]._Myfirst == null && outer._Myfirst[i]._Myend == null);
		Module1.cbz(&outer);
		Assert.True(outer._Myfirst == null && outer._Mylast == null && outer._Myend == null);
	}

	[Fact]
	public void DestroyingTheNestedPreCalcVectorsReleasesEveryLevel()
	{
		// Six levels nest from oj down to pg, with one element each except pc, whose second pg is
		// empty; cbv must release every level.
		var pg = new pg { _Myfirst = (classZMethods.ProSimPreCalcDataType*)Module1.@new(8) };
		pg._Mylast = pg._Myend = pg._Myfirst + 2;
		var pc = new pc { _Myfirst = (pg*)Module1.@new((uint)(2 * sizeof(pg))) };
		pc._Mylast = pc._Myend = pc._Myfirst + 2;
		pc._Myfirst[0] = pg;
		pc._Myfirst[1] = default;
		var oy = new oy { _Myfirst = (pc*)Module1.@new((uint)sizeof(pc)) };
		oy._Mylast = oy._Myend = oy._Myfirst + 1;
		*oy._Myfirst = pc;
		var ou = new ou { _Myfirst = (oy*)Module1.@new((uint)sizeof(oy)) };
		ou._Mylast = ou._Myend = ou._Myfirst + 1;
		*ou._Myfirst = oy;
		var oo = new oo { _Myfirst = (ou*)Module1.@new((uint)sizeof(ou)) };
		oo._Mylast = oo._Myend = oo._Myfirst + 1;
		*oo._Myfirst = ou;
		var all = new oj { _Myfirst = (oo*)Module1.@new((uint)sizeof(oo)) };
		all._Mylast = all._Myend = all._Myfirst + 1;
		*all._Myfirst = oo;
		Module1.cbv(&all);
		Assert.True(all._Myfirst == null && all._Mylast == null && all._Myend == null);
	}

	[Fact]
	public void FindFirstAndLastOfACharacterSet()
	{
		dx s = Wide("stage=2,unit=7"), empty = Wide("");
		fixed (char* set = "=,", none = "#", nothing = "")
		{
			// '=' sits at 5 and 12 and ',' at 7. brb searches forward from its position and brc
			// backward, with uint.MaxValue meaning from the end.
			Assert.Equal(new uint[] { 5, 7, 12, 7 }, new[] { Module1.brb(&s, set, 0), Module1.brb(&s, set, 6), Module1.brc(&s, set, uint.MaxValue), Module1.brc(&s, set, 11) });
			// Starting at the size (14), having no matching character, using an empty set or
			// searching an empty string all give uint.MaxValue.
			Assert.Equal(uint.MaxValue, Module1.brb(&s, set, 14));
			Assert.Equal(uint.MaxValue, Module1.brb(&s, none, 0));
			Assert.Equal(uint.MaxValue, Module1.brb(&s, nothing, 0));
			Assert.Equal(uint.MaxValue, Module1.brc(&s, none, uint.MaxValue));
			Assert.Equal(uint.MaxValue, Module1.brc(&empty, set, uint.MaxValue));
		}
		Release(&s);
	}

	[Fact]
	public void ResizeGrowsPastTheShortBufferAndShrinksInPlace()
	{
		dx s = Wide("abc");
		dx* p = &s;
		Assert.Equal(7u, s._Myres);
		// 10 characters exceed the 7-character short buffer, so the text moves to a heap block
		// padded with 'x'.
		Module1.brd(p, 10, 'x');
		Assert.Equal("abcxxxxxxx", Text(p));
		Assert.Equal(15u, s._Myres); // 10 rounded up to a multiple of 8 less one
		char* block = Module1.drb((gx*)p);
		Module1.brd(p, 4, '?');
		// Shrinking to 4 and then cutting at 2 both keep the same block, and the terminator is
		// written at index 2.
		Module1.ayt(p, 2);
		Assert.True(Module1.drb((gx*)p) == block && block[2] == '\0');
		Assert.Equal("ab", Text(p));
		// Position 3 is past the 2 characters that are left.
		Assert.Throws<ArgumentOutOfRangeException>(() => Module1.ayt(p, 3));
		Release(p);

		dv n = default;
		dv* q = &n;
		// dv's short buffer holds 15 bytes, so 16 characters grow it to 31 and the block is 32
		// bytes.
		n._Myres = 15;
		foreach (char c in "suction pressure")
			Module1.bxo(q, (sbyte)c);
		Assert.Equal(31u, n._Myres);
		Module1.bfd(q, 7);
		Assert.Equal("suction", new string(Module1.drc((gu*)q), 0, (int)n._Mysize));
		// Position 8 is past the 7 characters that are left.
		Assert.Throws<ArgumentOutOfRangeException>(() => Module1.bfd(q, 8));
		Release(*(void**)q, 32);
	}

	[Fact]
	public void CompareNeedsTheSameSizeAndCharacters()
	{
		dx a = Wide("discharge"), b = Wide("discharge"), c = Wide("dischargf"), d = Wide("disc"), e = Wide(""), f = Wide("");
		Assert.True(Module1.bem(&a, &b));
		Assert.False(Module1.bem(&a, &c));
		Assert.False(Module1.bem(&a, &d));
		Assert.True(Module1.bem(&e, &f));
		Module1.ayt(&a, 4);
		Assert.True(Module1.bem(&a, &d)); // a long string and a short one with the same text
		foreach (dx* s in new[] { &a, &b, &c })
			Release(s);
	}

	[Fact]
	public void StringVectorGrowsOnPushAndItsCopyOwnsEveryString()
	{
		dx a = Wide("suction"), b = Wide("discharge pressure"), c = Wide("clearance");
		Module1.ayt(&c, 3); // still in its own block, now 3 characters
		im v = default;
		foreach (dx* s in new[] { &a, &b, &c })
			Module1.bsq(&v, s);
		Assert.Equal(new long[] { 3, 3 }, new[] { v._Mylast - v._Myfirst, v._Myend - v._Myfirst });
		// bsq moves each string in, which leaves b empty with the short capacity 7.
		Assert.True(b._Mysize == 0 && b._Myres == 7);
		im copy;
		// bqs gives every copied string its own buffer, and c keeps its 3 characters.
		Module1.bqs(&copy, &v);
		for (int i = 0; i < 3; i++)
		{
			Assert.True(Module1.bem(copy._Myfirst + i, v._Myfirst + i));
			Assert.True(Module1.drb((gx*)(copy._Myfirst + i)) != Module1.drb((gx*)(v._Myfirst + i)));
		}
		Assert.Equal("cle", Text(copy._Myfirst + 2));
		foreach (im* vector in new[] { &v, &copy })
		{
			for (dx* s = vector->_Myfirst; s != vector->_Mylast; s++)
				Release(s);
			// Three 24-byte dx make up the 72-byte vector block.
			Release(vector->_Myfirst, 72);
		}
	}
}
