using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security;
using eRCM_Kernel;
using std;

/// <summary>
/// Members of Module1 that the decompiled pieces call but that came without a body: the
/// container errors, allocation and release, element construction and destruction, the growth
/// paths, the string buffer and search helpers, the gcroot access and three constants.
/// </summary>
internal partial class Module1
{
	/// <summary>Degrees F plus this offset give degrees R.</summary>
	internal const double RankineOffset = 459.67;

	/// <summary>pi/4, the area of a circle per squared diameter.</summary>
	internal const double QuarterPi = Math.PI / 4.0;

	/// <summary>5/9, the size of a Fahrenheit degree in kelvin.</summary>
	internal const double KelvinPerFahrenheitDegree = 5.0 / 9.0;

	[DllImport("msvcp140.dll", SetLastError = true, CallingConvention = CallingConvention.ThisCall)]
	[MethodImpl(MethodImplOptions.Unmanaged)]
	[SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void brg(el* p0, char* p1, int p2, int p3);

	/// <summary>A container asked for more elements than its maximum size.</summary>
	internal static void atu() => throw new InvalidOperationException("vector too long");

	internal static void cad() => atu();

	internal static void cal() => atu();

	/// <summary>A string position past the string's end.</summary>
	internal static void blg() => throw new ArgumentOutOfRangeException("_Off", "invalid string position");

	internal static void blj() => blg();

	/// <summary>
	/// Large-block allocation: the block is aligned to 32 bytes and the start of the raw block is
	/// kept in the word before it, where Deallocate finds it again.
	/// </summary>
	internal static unsafe void* blq(uint _Bytes)
	{
		byte* raw = (byte*)@new(_Bytes + 31u + (uint)sizeof(void*));
		byte* block = (byte*)(((nint)raw + sizeof(void*) + 31) & ~(nint)31);
		((void**)block)[-1] = raw;
		return block;
	}

	/// <summary>Releases a block from @new or blq; the byte count picks the path its allocation took.</summary>
	static unsafe void Deallocate(void* block, uint bytes)
	{
		if (bytes >= 0x1000)
		{
			block = ((void**)block)[-1];
		}
		delete(block, bytes);
	}

	/// <summary>Releases the block of a begin/last/end triple and leaves the three pointers null.</summary>
	static unsafe void Tidy(void** triple)
	{
		if (triple[0] != null)
		{
			Deallocate(triple[0], (uint)((byte*)triple[2] - (byte*)triple[0]));
			triple[0] = triple[1] = triple[2] = null;
		}
	}

	internal static unsafe void btu(ip* Self) => Tidy((void**)Self);

	internal static unsafe void cel(ix* Self) => Tidy((void**)Self);

	internal static unsafe void cfz(pg* Self)
	{
		cga(Self->_Myfirst, Self->_Mylast, null);
		Tidy((void**)Self);
	}

	internal static unsafe void cfq(pc* Self)
	{
		cfr(Self->_Myfirst, Self->_Mylast, null);
		Tidy((void**)Self);
	}

	internal static unsafe void cfh(oy* Self)
	{
		cfi(Self->_Myfirst, Self->_Mylast, null);
		Tidy((void**)Self);
	}

	internal static unsafe void cey(ou* Self)
	{
		cez(Self->_Myfirst, Self->_Mylast, null);
		Tidy((void**)Self);
	}

	internal static unsafe void cek(oo* Self)
	{
		cem(Self->_Myfirst, Self->_Mylast, null);
		Tidy((void**)Self);
	}

	internal static unsafe void cbv(oj* Self)
	{
		ccg(Self->_Myfirst, Self->_Mylast, null);
		Tidy((void**)Self);
	}

	internal static unsafe void cbz(io* Self)
	{
		cci(Self->_Myfirst, Self->_Mylast, null);
		Tidy((void**)Self);
	}

	internal static unsafe void cca(iq* Self)
	{
		ccj(Self->_Myfirst, Self->_Mylast, null);
		Tidy((void**)Self);
	}

	/// <summary>A data table record holds seven float buffers of 12 bytes each.</summary>
	internal static unsafe void bxs(classMain.ProSimDataTable* Self)
	{
		for (int column = 0; column < 7; column++)
		{
			btu((ip*)((byte*)Self + column * 12));
		}
	}

	/// <summary>Builds a table record at _Ptr by moving the seven buffers out of _Val.</summary>
	internal static unsafe void ccc(classMain.ProSimDataTable* _Ptr, classMain.ProSimDataTable* _Val)
	{
		for (int column = 0; column < 7; column++)
		{
			ccq((ip*)((byte*)_Ptr + column * 12), (ip*)((byte*)_Val + column * 12));
		}
	}

	/// <summary>Tidies the double buffer whose address the guard holds.</summary>
	internal static unsafe void bth(uint _Target) => Tidy((void**)_Target);

	/// <summary>Destroys the strings of the buffer whose address the guard holds, then tidies it.</summary>
	internal static unsafe void bts(uint _Target)
	{
		im* strings = (im*)_Target;
		for (dx* s = strings->_Myfirst; s != strings->_Mylast; s++)
		{
			if (s->_Myres >= 8)
			{
				Deallocate(*(void**)s, (s->_Myres + 1) * 2);
			}
		}
		Tidy((void**)strings);
	}

	/// <summary>The characters of a wide string: its own buffer while short, else the block it points to.</summary>
	internal static unsafe char* drb(gx* Self)
	{
		dx* s = (dx*)Self;
		return s->_Myres < 8 ? (char*)s : *(char**)s;
	}

	internal static unsafe char* bef(gx* Self) => drb(Self);

	/// <summary>The characters of a narrow string: its own 16-byte buffer while short, else its block.</summary>
	internal static unsafe sbyte* drc(gu* Self)
	{
		dv* s = (dv*)Self;
		return s->_Myres < 16 ? (sbyte*)s : *(sbyte**)s;
	}

	/// <summary>
	/// Makes room for _New_size characters of charSize bytes, moving the contents to a block that
	/// grows by half, or to the size asked for if that is more.
	/// </summary>
	static unsafe void Reserve(dx* s, uint _New_size, uint charSize)
	{
		uint shortCapacity = 16 / charSize - 1;
		if (_New_size <= s->_Myres)
		{
			return;
		}
		uint capacity = Math.Max(_New_size | shortCapacity, s->_Myres + s->_Myres / 2);
		uint bytes = (capacity + 1) * charSize;
		void* block = bytes >= 0x1000 ? blq(bytes) : @new(bytes);
		void* old = s->_Myres > shortCapacity ? *(void**)s : s;
		memmove(block, old, (s->_Mysize + 1) * charSize);
		if (s->_Myres > shortCapacity)
		{
			Deallocate(old, (s->_Myres + 1) * charSize);
		}
		*(void**)s = block;
		s->_Myres = capacity;
	}

	/// <summary>Appends _Count copies of _Ch.</summary>
	internal static unsafe void bet(dx* Self, uint _Count, char _Ch)
	{
		uint size = Self->_Mysize;
		Reserve(Self, size + _Count, 2);
		bjq(drb((gx*)Self) + size, _Count, _Ch);
		bud(Self, size + _Count);
	}

	internal static unsafe void bue(dx* Self, char _Ch) => bet(Self, 1, _Ch);

	internal static unsafe void bfb(dv* Self, sbyte _Ch)
	{
		uint size = Self->_Mysize;
		Reserve((dx*)Self, size + 1, 1);
		*(drc((gu*)Self) + size) = _Ch;
		bxn(Self, size + 1);
	}

	/// <summary>Builds a wide string at _Ptr by taking over _Val's contents; _Val is left empty.</summary>
	internal static unsafe void ayx(dx* _Ptr, dx* _Val)
	{
		*_Ptr = *_Val;
		_Val->_Mysize = 0;
		_Val->_Myres = 7;
		*(char*)_Val = '\0';
	}

	/// <summary>Builds a copy of the wide string _Val at _Ptr, with a block of its own when long.</summary>
	internal static unsafe void dqz(dx* _Ptr, dx* _Val)
	{
		*_Ptr = *_Val;
		if (_Val->_Myres >= 8)
		{
			_Ptr->_Myres = 7;
			_Ptr->_Mysize = 0;
			Reserve(_Ptr, _Val->_Mysize, 2);
			memmove(drb((gx*)_Ptr), *(void**)_Val, (_Val->_Mysize + 1) * 2);
			_Ptr->_Mysize = _Val->_Mysize;
		}
	}

	internal static unsafe int wmemcmp(char* _First1, char* _First2, uint _Count)
	{
		for (uint i = 0; i < _Count; i++)
		{
			if (_First1[i] != _First2[i])
			{
				return _First1[i] < _First2[i] ? -1 : 1;
			}
		}
		return 0;
	}

	/// <summary>First position at or after _Off of a character from the needle set; npos when none.</summary>
	internal static unsafe uint bsz(char* _Haystack, uint _Hay_size, uint _Off, char* _Needle, uint _Needle_size)
	{
		if (_Needle_size != 0 && _Off < _Hay_size)
		{
			uint found = bvv(_Haystack + _Off, _Hay_size - _Off, _Needle, _Needle_size);
			if (found != uint.MaxValue)
			{
				return found + _Off;
			}
		}
		return uint.MaxValue;
	}

	/// <summary>Last position at or before _Off of a character from the needle set; npos when none.</summary>
	internal static unsafe uint bta(char* _Haystack, uint _Hay_size, uint _Off, char* _Needle, uint _Needle_size)
	{
		if (_Needle_size != 0 && _Hay_size != 0)
		{
			return bvu(_Haystack, Math.Min(_Off, _Hay_size - 1) + 1, _Needle, _Needle_size);
		}
		return uint.MaxValue;
	}

	/// <summary>Fills an empty string buffer with copies of the strings in [*_First, *_Last).</summary>
	internal static unsafe void bsv(im* Self, uint _Count, dx** _First, dx** _Last)
	{
		if (_Count == 0)
		{
			return;
		}
		if (_Count > cap(Self))
		{
			cal();
		}
		can(Self, _Count);
		for (dx* s = *_First; s != *_Last; s++)
		{
			dqz(Self->_Mylast, s);
			Self->_Mylast = Self->_Mylast + 1;
		}
	}

	/// <summary>Zeroes _Count doubles from _Ptr and returns the end of them.</summary>
	internal static unsafe double* buo(double* _Ptr, uint _Count, nm* _Al)
	{
		for (uint i = 0; i < _Count; i++)
		{
			_Ptr[i] = 0.0;
		}
		return _Ptr + _Count;
	}

	/// <summary>Grows a double buffer past its capacity to _Newsize, zeroing the new tail.</summary>
	internal static unsafe void bun(mt* Self, uint _Newsize, _Value_init_tag* _Val)
	{
		if (_Newsize > cah(Self))
		{
			cad();
		}
		uint oldSize = (uint)(Self->_Mylast - Self->_Myfirst);
		uint capacity = cag(Self, _Newsize);
		double* block = cbu((nm*)Self, capacity);
		buo(block + oldSize, _Newsize - oldSize, (nm*)Self);
		memmove(block, Self->_Myfirst, oldSize * 8);
		Tidy((void**)Self);
		Self->_Myfirst = block;
		Self->_Mylast = block + _Newsize;
		Self->_Myend = block + capacity;
	}

	/// <summary>Places *value in the spare slot at the end and returns that slot.</summary>
	internal static unsafe double* buq(mt* Self, double* value)
	{
		double* slot = Self->_Mylast;
		*slot = *value;
		Self->_Mylast = slot + 1;
		return slot;
	}

	/// <summary>
	/// Inserts *value at _Whereptr when the buffer is full: a grown block takes the elements
	/// before, the new one and the elements after. Returns the new element.
	/// </summary>
	internal static unsafe double* bur(mt* Self, uint _Whereptr, double* value)
	{
		uint oldSize = (uint)(Self->_Mylast - Self->_Myfirst);
		if (oldSize == cah(Self))
		{
			cad();
		}
		uint index = (_Whereptr - (uint)Self->_Myfirst) >> 3;
		uint capacity = cag(Self, oldSize + 1);
		double* block = cbu((nm*)Self, capacity);
		block[index] = *value;
		memmove(block, Self->_Myfirst, index * 8);
		memmove(block + index + 1, Self->_Myfirst + index, (oldSize - index) * 8);
		Tidy((void**)Self);
		Self->_Myfirst = block;
		Self->_Mylast = block + oldSize + 1;
		Self->_Myend = block + capacity;
		return block + index;
	}

	/// <summary>Same as bur for the 24-byte wide strings, which are moved into the grown block.</summary>
	internal static unsafe dx* bvm(im* Self, uint _Whereptr, dx* value)
	{
		uint oldSize = (uint)(Self->_Mylast - Self->_Myfirst);
		if (oldSize == cap(Self))
		{
			cal();
		}
		uint index = (_Whereptr - (uint)Self->_Myfirst) / 24;
		uint capacity = cao(Self, oldSize + 1);
		dx* block = cby((iu*)Self, capacity);
		ayx(block + index, value);
		for (uint i = 0; i < oldSize; i++)
		{
			ayx(block + (i < index ? i : i + 1), Self->_Myfirst + i);
		}
		Tidy((void**)Self);
		Self->_Myfirst = block;
		Self->_Mylast = block + oldSize + 1;
		Self->_Myend = (dx*)(capacity * 24L + (nint)block);
		return block + index;
	}

	/// <summary>Sets the floats between the begin and end words to *_Val.</summary>
	internal static unsafe void cke(int _First, int _Last, float* _Val)
	{
		for (float* f = (float*)_First; f != (float*)_Last; f++)
		{
			*f = *_Val;
		}
	}

	/// <summary>Writes _Count copies of *_Val from the word _Last on and returns the word past them.</summary>
	internal static unsafe int ckd(int _Last, uint _Count, float* _Val, iw* _Al)
	{
		int end = _Last + (int)(_Count * 4);
		cke(_Last, end, _Val);
		return end;
	}

	/// <summary>Drops the float buffer's contents and gives it a block for at least _Newsize floats.</summary>
	internal static unsafe void ckj(ip* a, uint _Newsize)
	{
		if (_Newsize > ckr(a))
		{
			atu();
		}
		uint capacity = ckq(a, _Newsize);
		btu(a);
		ckp(a, capacity);
	}

	/// <summary>The stream calculator behind the gcroot slot at this address.</summary>
	internal static unsafe SFAStreamCalculator.SFAStreamCalculator diq(int root)
	{
		return (SFAStreamCalculator.SFAStreamCalculator)GCHandle.FromIntPtr((IntPtr)((msclr.uv*)root)->handle).Target;
	}

	/// <summary>Frees the GC handle of a gcroot slot and clears the slot.</summary>
	internal static unsafe void dik(msclr.uv* root)
	{
		GCHandle.FromIntPtr((IntPtr)root->handle).Free();
		root->handle = 0;
	}
}
