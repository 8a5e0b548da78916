/*
 * Low-level helpers for growable arrays kept as three raw pointers: used elements run from
 * _Myfirst to _Mylast, and the reserved space ends at _Myend. They cover doubles, ints, shorts,
 * floats, 24-byte dx records and the ProSim table types. Capacity functions (cag, cao) pick a new
 * element count, the allocators (cbu, cby) reserve that many elements, and caf/can install the
 * fresh block as an empty range, after which cbl appends one 24-byte element at _Mylast. Move
 * helpers such as ccl hand a pointer triple to a new holder and null the source, so only one
 * holder keeps the block. The file ends with FractionBetween, which places a value between two
 * endpoints as a fraction, and with Construct functions that only store collaborator pointers.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using eRCM_Kernel;
using std;

internal partial class Module1
{
	/// <summary>
	/// Moves _Myfirst up to _Mylast so the range between them becomes empty, and returns that
	/// position; a later bzo on the same object then visits no elements.
	/// </summary>
	internal static unsafe classMain.ProSimDataTable* bzn(og* Self)
	{
		classMain.ProSimDataTable* result = Self->_Mylast;
		Self->_Myfirst = result;
		return result;
	}

	/// <summary>
	/// Walks the range from _Myfirst up to _Mylast in 84-byte steps and calls bxs on each element;
	/// an empty range makes no call. The stride must match the element size, or the walk would miss
	/// _Mylast and never stop.
	/// </summary>
	internal static unsafe void bzo(og* Self)
	{
		classMain.ProSimDataTable* mylast = Self->_Mylast;
		classMain.ProSimDataTable* ptr = Self->_Myfirst;
		if (ptr != mylast)
		{
			do
			{
				bxs(ptr);
				ptr = (classMain.ProSimDataTable*)((nint)ptr + 84);
			}
			while (ptr != mylast);
		}
	}

	/// <summary>
	/// Starts an empty range at _Dest, with _Myfirst and _Mylast both pointing there; the third
	/// argument is stored in _Myend as given.
	/// </summary>
	internal static unsafe og* bzp(og* _This, classMain.ProSimDataTable* _Dest, hx* _Al_)
	{
		_This->_Myfirst = _Dest;
		_This->_Mylast = _Dest;
		_This->_Myend = _Al_;
		return _This;
	}

	/// <summary>
	/// Same collapse as bzn, for short elements.
	/// </summary>
	internal static unsafe short* bzq(of* Self)
	{
		short* result = Self->_Mylast;
		Self->_Myfirst = result;
		return result;
	}

	/// <summary>
	/// Has no per-element step for short elements, unlike bzo.
	/// </summary>
	internal static unsafe void bzr(of* Self)
	{
	}

	internal static unsafe of* bzs(of* _This, short* _Dest, ns* _Al_)
	{
		_This->_Myfirst = _Dest;
		_This->_Mylast = _Dest;
		_This->_Myend = _Al_;
		return _This;
	}

	internal static unsafe int* bzt(oe* Self)
	{
		int* result = Self->_Mylast;
		Self->_Myfirst = result;
		return result;
	}

	internal static unsafe void bzu(oe* Self)
	{
	}

	internal static unsafe oe* bzv(oe* _This, int* _Dest, nq* _Al_)
	{
		_This->_Myfirst = _Dest;
		_This->_Mylast = _Dest;
		_This->_Myend = _Al_;
		return _This;
	}

	internal static unsafe classZMethods.ProSimPreCalcAllDataType* bzw(od* Self)
	{
		classZMethods.ProSimPreCalcAllDataType* result = Self->_Mylast;
		Self->_Myfirst = result;
		return result;
	}

	/// <summary>
	/// Same walk as bzo with a 12-byte stride, treating each element as an oj pointer triple for
	/// cbv.
	/// </summary>
	internal static unsafe void bzx(od* Self)
	{
		classZMethods.ProSimPreCalcAllDataType* mylast = Self->_Mylast;
		classZMethods.ProSimPreCalcAllDataType* ptr = Self->_Myfirst;
		if (ptr != mylast)
		{
			do
			{
				cbv((oj*)ptr);
				ptr = (classZMethods.ProSimPreCalcAllDataType*)((nint)ptr + 12);
			}
			while (ptr != mylast);
		}
	}

	internal static unsafe od* bzy(od* _This, classZMethods.ProSimPreCalcAllDataType* _Dest, no* _Al_)
	{
		_This->_Myfirst = _Dest;
		_This->_Mylast = _Dest;
		_This->_Myend = _Al_;
		return _This;
	}

	internal static unsafe double* bzz(oc* Self)
	{
		double* result = Self->_Mylast;
		Self->_Myfirst = result;
		return result;
	}

	internal static unsafe void caa(oc* Self)
	{
	}

	internal static unsafe oc* cab(oc* _This, double* _Dest, nm* _Al_)
	{
		_This->_Myfirst = _Dest;
		_This->_Mylast = _Dest;
		_This->_Myend = _Al_;
		return _This;
	}

	/// <summary>
	/// Reserves room for _Newcapacity doubles through cbu and installs it as an empty range with
	/// that capacity; any pointers held before are overwritten, not passed on.
	/// </summary>
	internal static unsafe void caf(mt* _This, uint _Newcapacity)
	{
		double* ptr = cbu((nm*)_This, _Newcapacity);
		_This->_Myfirst = ptr;
		_This->_Mylast = ptr;
		_This->_Myend = ptr + _Newcapacity;
	}

	/// <summary>
	/// Current capacity in doubles is the byte span shifted right by 3. Growth adds half again,
	/// capped at the limit from cah. Example: capacity 10 and _Newsize 12 gives 15, while _Newsize
	/// 20 gives 20.
	/// </summary>
	internal static unsafe uint cag(mt* Self, uint _Newsize)
	{
		uint num = (uint)((nint)Self->_Myend - (nint)Self->_Myfirst >> 3);
		uint num2 = cah(Self);
		uint num3 = num >> 1;
		// Testing num against num2 - num3 before adding keeps num3 + num from going past the limit
		// or wrapping around.
		if (num > num2 - num3)
		{
			return num2;
		}
		uint num4 = num3 + num;
		uint result;
		if (num4 >= _Newsize)
		{
			result = num4;
		}
		else
		{
			uint num5 = _Newsize;
			result = num5;
		}
		return result;
	}

	/// <summary>
	/// The largest double count whose byte size (count times 8) still fits in a uint.
	/// </summary>
	internal static unsafe uint cah(mt* A_0)
	{
		return 536870911u;
	}

	internal static unsafe void cai(oj* Self)
	{
		cbv(Self);
	}

	internal static unsafe void cak(im* _This, dx* A_0, dx* A_1)
	{
	}

	/// <summary>
	/// 24-byte version of caf: reserves through cby and sets _Myend _Newcapacity records past the
	/// start.
	/// </summary>
	internal static unsafe void can(im* _This, uint _Newcapacity)
	{
		dx* ptr = cby((iu*)_This, _Newcapacity);
		_This->_Myfirst = ptr;
		_This->_Mylast = ptr;
		_This->_Myend = (dx*)(_Newcapacity * 24L + (nint)ptr);
	}

	/// <summary>
	/// Same growth rule as cag, with capacity measured in 24-byte records and capped by cap.
	/// Example: capacity 4 and _Newsize 5 gives 6.
	/// </summary>
	internal static unsafe uint cao(im* Self, uint _Newsize)
	{
		uint num = (uint)(((nint)Self->_Myend - (nint)Self->_Myfirst) / 24);
		uint num2 = cap(Self);
		uint num3 = num >> 1;
		if (num > num2 - num3)
		{
			return num2;
		}
		uint num4 = num3 + num;
		uint result;
		if (num4 >= _Newsize)
		{
			result = num4;
		}
		else
		{
			uint num5 = _Newsize;
			result = num5;
		}
		return result;
	}

	/// <summary>
	/// The largest count of 24-byte records whose byte size still fits in a uint (178956970 times
	/// 24 is 4294967280).
	/// </summary>
	internal static unsafe uint cap(im* A_0)
	{
		return 178956970u;
	}

	internal static unsafe void caq(io* Self)
	{
		cbz(Self);
	}

	internal static unsafe void car(iq* Self)
	{
		cca(Self);
	}

	internal static unsafe double* cav(double* _Val)
	{
		return _Val;
	}

	/// <summary>
	/// Copies _Byte_count raw bytes and returns the address just past the copy. For example, 24
	/// bytes return _Dest + 3 doubles. The regions may overlap, because memmove is used.
	/// </summary>
	internal static unsafe double* caw(sbyte* _First_ch, double* _Dest, uint _Byte_count, uint _Object_count)
	{
		memmove(_Dest, _First_ch, _Byte_count);
		return (double*)((nint)_Dest + (int)_Byte_count);
	}

	internal static unsafe double* cax(double* _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// Copies one double from *_Val into *_Ptr.
	/// </summary>
	internal static unsafe void cay(nm* P_0, double* _Ptr, double* _Val)
	{
		*_Ptr = *_Val;
	}

	internal static unsafe classZMethods.ProSimPreCalcAllDataType* caz(classZMethods.ProSimPreCalcAllDataType* _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// Moves the pointer triple of *_Val into *_Ptr through ccl, leaving *_Val with null pointers.
	/// </summary>
	internal static unsafe void cba(no* P_0, classZMethods.ProSimPreCalcAllDataType* _Ptr, classZMethods.ProSimPreCalcAllDataType* _Val)
	{
		ccl((oj*)_Ptr, (oj*)_Val);
	}

	internal static unsafe int** cbb(int** _Arg)
	{
		return _Arg;
	}

	internal static unsafe int* cbc(sbyte* _First_ch, int* _Dest, uint _Byte_count, uint _Object_count)
	{
		memmove(_Dest, _First_ch, _Byte_count);
		return (int*)((nint)_Dest + (int)_Byte_count);
	}

	internal static unsafe int* cbd(int* _Arg)
	{
		return _Arg;
	}

	internal static unsafe void cbe(nq* P_0, int* _Ptr, int* _Val)
	{
		*_Ptr = *_Val;
	}

	internal static unsafe short** cbf(short** _Arg)
	{
		return _Arg;
	}

	internal static unsafe short* cbg(sbyte* _First_ch, short* _Dest, uint _Byte_count, uint _Object_count)
	{
		memmove(_Dest, _First_ch, _Byte_count);
		return (short*)((nint)_Dest + (int)_Byte_count);
	}

	internal static unsafe short* cbh(short* _Arg)
	{
		return _Arg;
	}

	internal static unsafe void cbi(ns* P_0, short* _Ptr, short* _Val)
	{
		*_Ptr = *_Val;
	}

	internal static unsafe classMain.ProSimDataTable* cbj(classMain.ProSimDataTable* _Arg)
	{
		return _Arg;
	}

	internal static unsafe void cbk(hx* P_0, classMain.ProSimDataTable* _Ptr, classMain.ProSimDataTable* _Val)
	{
		ccc(_Ptr, _Val);
	}

	/// <summary>
	/// Calls dqz on the slot at _Mylast, then moves _Mylast forward one 24-byte record. There is no
	/// capacity check here, so the slot must already lie below _Myend.
	/// </summary>
	internal static unsafe void cbl(oh* _This, dx* _Op)
	{
		dqz(_This->_Mylast, _Op);
		_This->_Mylast = (dx*)((nint)_This->_Mylast + 24);
	}

	internal static unsafe dx* cbm(dx* _Arg)
	{
		return _Arg;
	}

	internal static unsafe void cbn(iu* P_0, dx* _Ptr, dx* _Val)
	{
		ayx(_Ptr, _Val);
	}

	internal static unsafe float** cbo(float** _Arg)
	{
		return _Arg;
	}

	internal static unsafe float* cbp(sbyte* _First_ch, float* _Dest, uint _Byte_count, uint _Object_count)
	{
		memmove(_Dest, _First_ch, _Byte_count);
		return (float*)((nint)_Dest + (int)_Byte_count);
	}

	internal static unsafe float* cbq(float* _Arg)
	{
		return _Arg;
	}

	internal static unsafe void cbr(iw* P_0, float* _Ptr, float* _Val)
	{
		*_Ptr = *_Val;
	}

	internal static unsafe uint cbs(nm* A_0)
	{
		return 536870911u;
	}

	internal static unsafe uint cbt(mt* Self)
	{
		// Capacity in doubles, not the used count: it measures up to _Myend.
		return (uint)((nint)Self->_Myend - (nint)Self->_Myfirst >> 3);
	}

	internal static unsafe double* cbu(nm* A_0, uint _Count)
	{
		if (_Count > 536870911)
		{
			atu();
		}
		uint num = _Count << 3;
		void* memory = (num != 0) ? ((num >= 4096) ? blq(num) : @new(num)) : null;
		return (double*)memory;
	}

	internal static unsafe uint cbw(iu* A_0)
	{
		return 178956970u;
	}

	/// <summary>
	/// Capacity in 24-byte records, measured up to _Myend.
	/// </summary>
	internal static unsafe uint cbx(im* Self)
	{
		return (uint)(((nint)Self->_Myend - (nint)Self->_Myfirst) / 24);
	}

	/// <summary>
	/// Same size rules as cbu, for 24-byte records; 200 records make 4800 bytes and take the blq
	/// path.
	/// </summary>
	internal static unsafe dx* cby(iu* A_0, uint _Count)
	{
		if (_Count > 178956970)
		{
			atu();
		}
		uint num = _Count * 24;
		void* memory = (num != 0) ? ((num >= 4096) ? blq(num) : @new(num)) : null;
		return (dx*)memory;
	}

	internal static unsafe classZMethods.ProSimPreCalcAllDataType* ccb(classZMethods.ProSimPreCalcAllDataType* _This, classZMethods.ProSimPreCalcAllDataType* A_0)
	{
		ccl((oj*)_This, (oj*)A_0);
		return _This;
	}

	internal static unsafe dx* ccd(dx* _Arg)
	{
		return _Arg;
	}

	internal static unsafe void cce(iu* P_0, dx* _Ptr, dx* _Val)
	{
		dqz(_Ptr, _Val);
	}

	/// <summary>
	/// Byte size of _Count doubles, with the same limit check as cbu.
	/// </summary>
	internal static uint ccf(uint _Count)
	{
		if (_Count > 536870911)
		{
			atu();
		}
		return _Count << 3;
	}

	/// <summary>
	/// Calls cek on every element from _First up to _Last, advancing by the element size; an empty
	/// range makes no call.
	/// </summary>
	internal static unsafe void ccg(oo* _First, oo* _Last, op* _Al)
	{
		if (_First != _Last)
		{
			do
			{
				cek(_First);
				_First = _First + 1;
			}
			while (_First != _Last);
		}
	}

	/// <summary>
	/// Byte size of _Count 24-byte records, with the same limit as cby.
	/// </summary>
	internal static uint cch(uint _Count)
	{
		if (_Count > 178956970)
		{
			atu();
		}
		return _Count * 24;
	}

	internal static unsafe void cci(ip* _First, ip* _Last, iv* _Al)
	{
		if (_First != _Last)
		{
			do
			{
				btu(_First);
				_First = _First + 1;
			}
			while (_First != _Last);
		}
	}

	internal static unsafe void ccj(ix* _First, ix* _Last, iy* _Al)
	{
		if (_First != _Last)
		{
			do
			{
				cel(_First);
				_First = _First + 1;
			}
			while (_First != _Last);
		}
	}

	internal static unsafe op* cck(oj* A_0)
	{
		return (op*)A_0;
	}

	/// <summary>
	/// Reads each pointer of _Right before nulling it, and writes _This last, so a move of an
	/// object onto itself keeps its values. The old pointers in _This are overwritten without any
	/// call on them.
	/// </summary>
	internal static unsafe oj* ccl(oj* _This, oj* _Right)
	{
		oo* myend = _Right->_Myend;
		_Right->_Myend = null;
		oo* mylast = _Right->_Mylast;
		_Right->_Mylast = null;
		oo* myfirst = _Right->_Myfirst;
		_Right->_Myfirst = null;
		_This->_Myfirst = myfirst;
		_This->_Mylast = mylast;
		_This->_Myend = myend;
		return _This;
	}

	internal static unsafe iv* ccn(io* A_0)
	{
		return (iv*)A_0;
	}

	/// <summary>
	/// Same move as ccl, for triples of ip pointers.
	/// </summary>
	internal static unsafe io* cco(io* _This, io* _Right)
	{
		ip* myend = _Right->_Myend;
		_Right->_Myend = null;
		ip* mylast = _Right->_Mylast;
		_Right->_Mylast = null;
		ip* myfirst = _Right->_Myfirst;
		_Right->_Myfirst = null;
		_This->_Myfirst = myfirst;
		_This->_Mylast = mylast;
		_This->_Myend = myend;
		return _This;
	}

	/// <summary>
	/// Same move as ccl, for triples of float pointers.
	/// </summary>
	internal static unsafe ip* ccq(ip* _This, ip* _Right)
	{
		float* myend = _Right->_Myend;
		_Right->_Myend = null;
		float* mylast = _Right->_Mylast;
		_Right->_Mylast = null;
		float* myfirst = _Right->_Myfirst;
		_Right->_Myfirst = null;
		_This->_Myfirst = myfirst;
		_This->_Mylast = mylast;
		_This->_Myend = myend;
		return _This;
	}

	internal static unsafe iy* ccr(iq* A_0)
	{
		return (iy*)A_0;
	}

	/// <summary>
	/// Same move as ccl, for triples of ix pointers.
	/// </summary>
	internal static unsafe iq* ccs(iq* _This, iq* _Right)
	{
		ix* myend = _Right->_Myend;
		_Right->_Myend = null;
		ix* mylast = _Right->_Mylast;
		_Right->_Mylast = null;
		ix* myfirst = _Right->_Myfirst;
		_Right->_Myfirst = null;
		_This->_Myfirst = myfirst;
		_This->_Mylast = mylast;
		_This->_Myend = myend;
		return _This;
	}

	internal static unsafe oo* ccu(oo* _Ptr)
	{
		return _Ptr;
	}

	internal static unsafe void ccv(op* P_0, oo* _Ptr)
	{
		cek(_Ptr);
	}

	internal static unsafe ip* ccw(ip* _Ptr)
	{
		return _Ptr;
	}

	internal static unsafe void ccx(iv* P_0, ip* _Ptr)
	{
		btu(_Ptr);
	}

	internal static unsafe ix* ccy(ix* _Ptr)
	{
		return _Ptr;
	}

	internal static unsafe void ccz(iy* P_0, ix* _Ptr)
	{
		cel(_Ptr);
	}

	internal static unsafe op* cda(op* _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// Stores the new pointer into *_Val and returns the value it held before.
	/// </summary>
	internal static unsafe oo* cdb(oo** _Val, void** _New_val)
	{
		oo* result = *_Val;
		*_Val = (oo*)*_New_val;
		return result;
	}

	/// <summary>
	/// Builds a triple from the pointers held in _Val2, _Val3 and _Val4, in that order.
	/// </summary>
	internal static unsafe os* cdc(os* _This, _One_then_variadic_args_t __unnamed001, op* _Val1, oo** _Val2, oo** _Val3, oo** _Val4)
	{
		oo* result = *_Val4;
		oo* mylast = *_Val3;
		_This->_Myfirst = *_Val2;
		_This->_Mylast = mylast;
		_This->_Myend = result;
		return _This;
	}

	internal static unsafe iv* cdd(iv* _Arg)
	{
		return _Arg;
	}

	internal static unsafe ip* cde(ip** _Val, void** _New_val)
	{
		ip* result = *_Val;
		*_Val = (ip*)*_New_val;
		return result;
	}

	internal static unsafe jg* cdf(jg* _This, _One_then_variadic_args_t __unnamed001, iv* _Val1, ip** _Val2, ip** _Val3, ip** _Val4)
	{
		_This->_Myfirst = *_Val2;
		_This->_Mylast = *_Val3;
		_This->_Myend = *_Val4;
		return _This;
	}

	internal static unsafe iw* cdg(iw* _Arg)
	{
		return _Arg;
	}

	internal static unsafe float* cdh(float** _Val, void** _New_val)
	{
		float* result = *_Val;
		*_Val = (float*)*_New_val;
		return result;
	}

	internal static unsafe je* cdi(je* _This, _One_then_variadic_args_t __unnamed001, iw* _Val1, float** _Val2, float** _Val3, float** _Val4)
	{
		_This->_Myfirst = *_Val2;
		_This->_Mylast = *_Val3;
		_This->_Myend = *_Val4;
		return _This;
	}

	internal static unsafe iy* cdj(iy* _Arg)
	{
		return _Arg;
	}

	internal static unsafe ix* cdk(ix** _Val, void** _New_val)
	{
		ix* result = *_Val;
		*_Val = (ix*)*_New_val;
		return result;
	}

	internal static unsafe jh* cdl(jh* _This, _One_then_variadic_args_t __unnamed001, iy* _Val1, ix** _Val2, ix** _Val3, ix** _Val4)
	{
		_This->_Myfirst = *_Val2;
		_This->_Mylast = *_Val3;
		_This->_Myend = *_Val4;
		return _This;
	}

	internal static unsafe op* cdm(os* A_0)
	{
		return (op*)A_0;
	}

	internal static unsafe iv* cdn(jg* A_0)
	{
		return (iv*)A_0;
	}

	internal static unsafe iy* cdo(jh* A_0)
	{
		return (iy*)A_0;
	}

	/// <summary>
	/// Calls cek on the object. Only when bit 0 of _Flags is set does it also call delete on the 12
	/// bytes at _This; the pointer is returned either way.
	/// </summary>
	internal static unsafe void* cdp(oo* _This, uint _Flags)
	{
		cek(_This);
		if ((_Flags & 1u) != 0)
		{
			delete(_This, 12u);
		}
		return _This;
	}

	internal static unsafe void* cdq(ip* _This, uint _Flags)
	{
		btu(_This);
		if ((_Flags & 1u) != 0)
		{
			delete(_This, 12u);
		}
		return _This;
	}

	internal static unsafe void* cdr(ix* _This, uint _Flags)
	{
		cel(_This);
		if ((_Flags & 1u) != 0)
		{
			delete(_This, 12u);
		}
		return _This;
	}

	/// <summary>
	/// Returns _This without reading anything from _Right.
	/// </summary>
	[SpecialName]
	internal static unsafe op* cds(op* _This, op* _Right)
	{
		return _This;
	}

	[SpecialName]
	internal static unsafe iv* cdt(iv* _This, iv* _Right)
	{
		return _This;
	}

	[SpecialName]
	internal static unsafe iw* cdu(iw* _This, iw* _Right)
	{
		return _This;
	}

	[SpecialName]
	internal static unsafe iy* cdv(iy* _This, iy* _Right)
	{
		return _This;
	}

	internal static unsafe op* cdw(op* _Arg)
	{
		return _Arg;
	}

	internal static unsafe oo** cdx(oo** _Arg)
	{
		return _Arg;
	}

	internal static unsafe iv* cdy(iv* _Arg)
	{
		return _Arg;
	}

	internal static unsafe ip** cdz(ip** _Arg)
	{
		return _Arg;
	}

	internal static unsafe iw* cea(iw* _Arg)
	{
		return _Arg;
	}

	internal static unsafe float** ceb(float** _Arg)
	{
		return _Arg;
	}

	internal static unsafe iy* cec(iy* _Arg)
	{
		return _Arg;
	}

	internal static unsafe ix** ced(ix** _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// Sets all three pointers as given; the order _First ≤ _Last ≤ _End is left to the caller.
	/// </summary>
	internal static unsafe ot* cee(ot* _This, oo* _First, oo* _Last, oo* _End)
	{
		_This->_Myfirst = _First;
		_This->_Mylast = _Last;
		_This->_Myend = _End;
		return _This;
	}

	internal static unsafe void cef(oo* Self)
	{
		cek(Self);
	}

	internal static unsafe ml* ceg(ml* _This, float* _First, float* _Last, float* _End)
	{
		_This->_Myfirst = _First;
		_This->_Mylast = _Last;
		_This->_Myend = _End;
		return _This;
	}

	internal static unsafe jv* ceh(jv* _This, ip* _First, ip* _Last, ip* _End)
	{
		_This->_Myfirst = _First;
		_This->_Mylast = _Last;
		_This->_Myend = _End;
		return _This;
	}

	internal static unsafe mk* cei(mk* _This, ix* _First, ix* _Last, ix* _End)
	{
		_This->_Myfirst = _First;
		_This->_Mylast = _Last;
		_This->_Myend = _End;
		return _This;
	}

	internal static unsafe void cej(ix* Self)
	{
		cel(Self);
	}

	/// <summary>
	/// Same element walk as ccg, calling cey on each ou element.
	/// </summary>
	internal static unsafe void cem(ou* _First, ou* _Last, ov* _Al)
	{
		if (_First != _Last)
		{
			do
			{
				cey(_First);
				_First = _First + 1;
			}
			while (_First != _Last);
		}
	}

	internal static unsafe void cen(uint* _First, uint* _Last, ji* _Al)
	{
	}

	internal static unsafe ov* ceo(oo* A_0)
	{
		return (ov*)A_0;
	}

	internal static unsafe ji* ceq(ix* A_0)
	{
		return (ji*)A_0;
	}

	internal static unsafe ou* ces(ou* _Ptr)
	{
		return _Ptr;
	}

	internal static unsafe void cet(ov* P_0, ou* _Ptr)
	{
		cey(_Ptr);
	}

	internal static unsafe ov* ceu(ox* A_0)
	{
		return (ov*)A_0;
	}

	internal static unsafe ji* cev(jj* A_0)
	{
		return (ji*)A_0;
	}

	/// <summary>
	/// Same flag rule as cdp, with cey as the per-element call.
	/// </summary>
	internal static unsafe void* cew(ou* _This, uint _Flags)
	{
		cey(_This);
		if ((_Flags & 1u) != 0)
		{
			delete(_This, 12u);
		}
		return _This;
	}

	internal static unsafe void cex(ou* Self)
	{
		cey(Self);
	}

	/// <summary>
	/// Element walk calling cfh on each oy element.
	/// </summary>
	internal static unsafe void cez(oy* _First, oy* _Last, oz* _Al)
	{
		if (_First != _Last)
		{
			do
			{
				cfh(_First);
				_First = _First + 1;
			}
			while (_First != _Last);
		}
	}

	internal static unsafe oz* cfa(ou* A_0)
	{
		return (oz*)A_0;
	}

	internal static unsafe oy* cfc(oy* _Ptr)
	{
		return _Ptr;
	}

	internal static unsafe void cfd(oz* P_0, oy* _Ptr)
	{
		cfh(_Ptr);
	}

	internal static unsafe oz* cfe(pb* A_0)
	{
		return (oz*)A_0;
	}

	internal static unsafe void* cff(oy* _This, uint _Flags)
	{
		cfh(_This);
		if ((_Flags & 1u) != 0)
		{
			delete(_This, 12u);
		}
		return _This;
	}

	internal static unsafe void cfg(oy* Self)
	{
		cfh(Self);
	}

	/// <summary>
	/// Element walk calling cfq on each pc element.
	/// </summary>
	internal static unsafe void cfi(pc* _First, pc* _Last, pd* _Al)
	{
		if (_First != _Last)
		{
			do
			{
				cfq(_First);
				_First = _First + 1;
			}
			while (_First != _Last);
		}
	}

	internal static unsafe pd* cfj(oy* A_0)
	{
		return (pd*)A_0;
	}

	internal static unsafe pc* cfl(pc* _Ptr)
	{
		return _Ptr;
	}

	internal static unsafe void cfm(pd* P_0, pc* _Ptr)
	{
		cfq(_Ptr);
	}

	internal static unsafe pd* cfn(pf* A_0)
	{
		return (pd*)A_0;
	}

	internal static unsafe void* cfo(pc* _This, uint _Flags)
	{
		cfq(_This);
		if ((_Flags & 1u) != 0)
		{
			delete(_This, 12u);
		}
		return _This;
	}

	internal static unsafe void cfp(pc* Self)
	{
		cfq(Self);
	}

	/// <summary>
	/// Element walk calling cfz on each pg element.
	/// </summary>
	internal static unsafe void cfr(pg* _First, pg* _Last, ph* _Al)
	{
		if (_First != _Last)
		{
			do
			{
				cfz(_First);
				_First = _First + 1;
			}
			while (_First != _Last);
		}
	}

	internal static unsafe ph* cfs(pc* A_0)
	{
		return (ph*)A_0;
	}

	internal static unsafe pg* cfu(pg* _Ptr)
	{
		return _Ptr;
	}

	internal static unsafe void cfv(ph* P_0, pg* _Ptr)
	{
		cfz(_Ptr);
	}

	internal static unsafe ph* cfw(pj* A_0)
	{
		return (ph*)A_0;
	}

	internal static unsafe void* cfx(pg* _This, uint _Flags)
	{
		cfz(_This);
		if ((_Flags & 1u) != 0)
		{
			delete(_This, 12u);
		}
		return _This;
	}

	internal static unsafe void cfy(pg* Self)
	{
		cfz(Self);
	}

	/// <summary>
	/// Makes no per-element call for ProSimPreCalcDataType ranges.
	/// </summary>
	internal static unsafe void cga(classZMethods.ProSimPreCalcDataType* _First, classZMethods.ProSimPreCalcDataType* _Last, pk* _Al)
	{
	}

	internal static unsafe pk* cgb(pg* A_0)
	{
		return (pk*)A_0;
	}

	internal static unsafe pk* cgd(pl* A_0)
	{
		return (pk*)A_0;
	}

	/// <summary>
	/// Returns _Where, the address given in by the caller, without reserving memory.
	/// </summary>
	internal static unsafe void* @new(uint _Size, void* _Where, ai.__clr_placement_new_t __unnamed002)
	{
		return _Where;
	}

	internal static unsafe void* @new(uint _Size, void* _Where, ag.__clr_placement_new_t __unnamed002)
	{
		return _Where;
	}

	/// <summary>
	/// Writes to *t where alpha lies between z1 and z2 as a fraction from 0 to 1, and returns true
	/// when it lies in that range. Example: alpha 3, z1 2, z2 6 gives t = 0.25 and true, while
	/// alpha 7 gives 1.25, so t becomes -1 and the result is false.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal static unsafe bool FractionBetween(classMethodologies* Self, double alpha, double z1, double z2, double* t)
	{
		// Equal endpoints would make the division below zero over zero. Instead, a matching alpha
		// counts as position 0 and any other alpha fails.
		if (z2 == z1)
		{
			if (alpha == z1)
			{
				*t = 0.0;
				return true;
			}
			*t = -1.0;
			return false;
		}
		double num = (alpha - z1) / (z2 - z1);
		*t = num;
		if (num < 0.0 || num > 1.0)
		{
			*t = -1.0;
			return false;
		}
		// Any num reaching this line lies in [0, 1], so this returns true. NaN inputs also reach
		// here, because they fail both range tests.
		return num != -1.0;
	}

	internal static unsafe double cgx(classMethodologies* Self)
	{
		return 0.0;
	}

	internal static unsafe double cgy(classMethodologies* Self)
	{
		return 0.0;
	}

	/// <summary>
	/// Only stores the six collaborator pointers, so those objects must outlive this one; nothing
	/// is checked for null.
	/// </summary>
	internal static unsafe void ConstructMethodologies(classMethodologies* _This, classMain* TheClassMainObj, classKernel* TheClassKernelObj, classNetRodLoads* TheClassNetRodLoadsObj, classOEMSpecific* TheClassOEMSpecific, classGenericFunctions* TheClassGenericFunctions, classZMethods* TheclassZMethodsObj)
	{
		_This->TheClassMainObj = TheClassMainObj;
		_This->TheClassKernelObj = TheClassKernelObj;
		_This->TheClassNetRodLoadsObj = TheClassNetRodLoadsObj;
		_This->TheClassOEMSpecific = TheClassOEMSpecific;
		_This->TheClassGenericFunctions = TheClassGenericFunctions;
		_This->TheclassZMethodsObj = TheclassZMethodsObj;
	}

	internal static unsafe void* @new(uint _Size, void* _Where, aa.__clr_placement_new_t __unnamed002)
	{
		return _Where;
	}

	/// <summary>
	/// Stores three collaborator pointers as given, with the same lifetime rule as
	/// ConstructMethodologies.
	/// </summary>
	internal static unsafe void ConstructNetRodLoads(classNetRodLoads* _This, classMain* TheClassMainObj, classGenericFunctions* TheClassGenericFunctions, classKernel* TheClassKernelObj)
	{
		_This->TheClassMainObj = TheClassMainObj;
		_This->TheClassGenericFunctions = TheClassGenericFunctions;
		_This->TheClassKernelObj = TheClassKernelObj;
	}
}
