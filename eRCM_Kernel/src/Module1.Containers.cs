internal partial class Module1
{
    /// <summary>
    /// Builds self from _Right. Self's three pointers are nulled first, so self starts as an empty
    /// range. Then bsv receives _Right's element count (last minus first, counted in elements, not
    /// bytes) and the addresses of _Right's first and last pointers. _Right's own fields are not
    /// written here.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.im* bqs(std.im* self, std.im* _Right)
    {
        self->_Myfirst = null;
        self->_Mylast = null;
        self->_Myend = null;
        bsv(self, (uint)(_Right->_Mylast - _Right->_Myfirst), &_Right->_Myfirst, &_Right->_Mylast);
        return self;
    }

    /// <summary>
    /// Default state: all three pointers are null, so the count (last minus first) is zero and no
    /// storage is held.
    /// </summary>
    internal static unsafe std.im* bqs(std.im* self)
    {
        self->_Myfirst = null;
        self->_Mylast = null;
        self->_Myend = null;
        return self;
    }

    /// <summary>
    /// Returns the address of element _Pos, counted from the first element. _Pos is not checked
    /// against the count, so callers must keep it below the value bqu returns. For example, _Pos 2
    /// gives first + 2 elements.
    /// </summary>
    internal static unsafe std.ip* bqt(std.io* self, uint _Pos)
    {
        return self->_Myfirst + _Pos;
    }

    /// <summary>
    /// Pointer subtraction divides the byte distance by the element size, so this is an element
    /// count. Null first and last give 0.
    /// </summary>
    internal static unsafe uint bqu(std.io* self)
    {
        return (uint)(self->_Mylast - self->_Myfirst);
    }

    /// <summary>
    /// Same unchecked indexing as bqt, but over float elements.
    /// </summary>
    internal static unsafe float* bqv(std.ip* self, uint _Pos)
    {
        return self->_Myfirst + _Pos;
    }

    /// <summary>
    /// Empties the range by moving last back to first. The end pointer and the storage stay, so the
    /// capacity is kept. The comparison only skips the write when the range is already empty.
    /// </summary>
    internal static unsafe void bqw(std.ip* self)
    {
        float* _First = self->_Myfirst;
        if(_First != self->_Mylast)
        {
            self->_Mylast = _First;
        }
    }

    /// <summary>
    /// Passes self straight to btu; nothing else happens here.
    /// </summary>
    internal static unsafe void bqy(std.ip* self)
    {
        btu(self);
    }

    /// <summary>
    /// Unchecked indexing like bqt: the result is first plus _Pos elements.
    /// </summary>
    internal static unsafe std.ix* bqz(std.iq* self, uint _Pos)
    {
        return self->_Myfirst + _Pos;
    }

    /// <summary>
    /// Unchecked indexing over uint elements: first plus _Pos.
    /// </summary>
    internal static unsafe uint* bra(std.ix* self, uint _Pos)
    {
        return self->_Myfirst + _Pos;
    }

    /// <summary>
    /// Measures the zero-terminated string at _Ptr by walking _Tmp to its terminator. The do-while
    /// runs only when the first char is nonzero, so an empty string has length 0. For "ab", _Tmp
    /// ends two chars past _Ptr, giving length 2. bsz then gets bef's buffer, the current size,
    /// _Off, _Ptr and that length.
    /// </summary>
    internal static unsafe uint brb(std.dx* self, char* _Ptr, uint _Off)
    {
        char* _Tmp = _Ptr;
        if(*_Ptr != 0)
        {
            do
            {
                _Tmp = _Tmp + 1;
            }
            while(*_Tmp != 0);
        }
        
        uint _Old_size = self->_Mysize;
        return bsz(bef((std.gx*)self), _Old_size, _Off, _Ptr, (uint)(_Tmp - _Ptr));
    }

    /// <summary>
    /// Uses the same terminator scan as brb, but the buffer, current size, _Off, _Ptr and length go
    /// to bta.
    /// </summary>
    internal static unsafe uint brc(std.dx* self, char* _Ptr, uint _Off)
    {
        char* _Tmp = _Ptr;
        if(*_Ptr != 0)
        {
            do
            {
                _Tmp = _Tmp + 1;
            }
            while(*_Tmp != 0);
        }
        
        uint _Old_size = self->_Mysize;
        return bta(bef((std.gx*)self), _Old_size, _Off, _Ptr, (uint)(_Tmp - _Ptr));
    }

    /// <summary>
    /// If _New_size is not above the current size, _Mysize is lowered and a zero char is written at
    /// the new end, so the buffer stays terminated. Otherwise bet receives the number of chars to
    /// add and the fill char. For example, size 5 grown to 8 passes 3 and _Ch.
    /// </summary>
    internal static unsafe void brd(std.dx* self, uint _New_size, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.U2)] char _Ch)
    {
        uint _Old_size = self->_Mysize;
        if(_New_size <= _Old_size)
        {
            self->_Mysize = _New_size;
            *(drb((std.gx*)self) + _New_size) = '\0';
        }
        else
        {
            bet(self, _New_size - _Old_size, _Ch);
        }
    }

    /// <summary>
    /// The end position is the narrow buffer from drc plus _Mysize, which points at the terminator
    /// slot. It is written through result, which is also returned.
    /// </summary>
    internal static unsafe std.ib* bre(std.dv* self, std.ib* result)
    {
        sbyte* _Ptr = drc((std.gu*)self);
        result->_Ptr = _Ptr + self->_Mysize;
        return result;
    }

    /// <summary>
    /// The begin position is the start of the narrow buffer from drc.
    /// </summary>
    internal static unsafe std.ib* brf(std.dv* self, std.ib* result)
    {
        result->_Ptr = drc((std.gu*)self);
        return result;
    }

    /// <summary>
    /// Takes _Str's char buffer from bef and calls the brg overload that takes a char pointer.
    /// _Mode and _Prot are passed on unchanged.
    /// </summary>
    internal static unsafe void brg(std.el* self, std.dx* _Str, int _Mode, int _Prot)
    {
        char* _Ptr = bef((std.gx*)_Str);
        brg(self, _Ptr, _Mode, _Prot);
    }

    /// <summary>
    /// _Pstring is ignored; only the raw position _Parg is stored.
    /// </summary>
    internal static unsafe std.ib* brh(std.ib* self, sbyte* _Parg, std._Container_base0* _Pstring)
    {
        self->_Ptr = _Parg;
        return self;
    }

    internal static unsafe int* brk(int* _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Subtracts the two counts with no range check. For example, 10 minus 3 stores 7 in self.
    /// </summary>
    internal static unsafe std.chrono.mv* brl(std.chrono.mv* self, std.chrono.mv* _Left, std.chrono.mv* _Right)
    {
        self->__rep = _Left->__rep - _Right->__rep;
        return self;
    }

    /// <summary>
    /// Copies the pointed-to long into self's count.
    /// </summary>
    internal static unsafe std.chrono.nc* brm(std.chrono.nc* self, long* _Val)
    {
        self->__rep = *_Val;
        return self;
    }

    internal static unsafe std.gi* brn(std.gi* _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Distance in chars, not bytes. _First at offset 0 and _Last at offset 4 give 4.
    /// </summary>
    internal static unsafe int bro(char* _First, char* _Last)
    {
        return (int)(_Last - _First);
    }

    internal static unsafe char** brp(char** _Arg)
    {
        return _Arg;
    }

    internal static unsafe std.go* brr(std.go* _Arg)
    {
        return _Arg;
    }

    internal static unsafe void brs(std.ib* _First, std.ib* _Last)
    {
    }

    internal static unsafe std.cc* brt(std.cc* _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Copies each byte from [_First, _Last) into a char slot, one for one, and returns the slot
    /// after the last one written. An empty range writes nothing and returns _Dest.
    /// </summary>
    internal static unsafe char* bru(sbyte* _First, sbyte* _Last, char* _Dest)
    {
        if(_First != _Last)
        {
            do
            {
                *_Dest = (char)*_First;
                _Dest = _Dest + 1;
                _First = _First + 1;
            }
            while(_First != _Last);
        }
        
        return _Dest;
    }

    /// <summary>
    /// Stores the pointed-to char pointer as _It's position.
    /// </summary>
    internal static unsafe void brv(std.cc* _It, char** _UIt)
    {
        _It->_Ptr = *_UIt;
    }

    /// <summary>
    /// Resizes the double range. If the new size is smaller, only last moves back (for example 5 to
    /// 2 sets last to first + 2). If it is larger and still fits the capacity (end minus first),
    /// buo fills from the old last for the difference: size 3, capacity 5, new size 4 passes 1. If
    /// it exceeds the capacity, bun handles the whole request with _Val.
    /// </summary>
    internal static unsafe void brw(std.mt* self, uint _Newsize, std._Value_init_tag* _Val)
    {
        uint _Oldsize;
        double* _Start;
        double* _Oldlast = self->_Mylast;
        _Start = self->_Myfirst;
        _Oldsize = (uint)(_Oldlast - _Start);
        if(_Newsize < _Oldsize)
        {
            self->_Mylast = _Start + _Newsize;
        }
        else if(_Newsize > _Oldsize)
        {
            if(_Newsize > (uint)(self->_Myend - _Start))
            {
                bun(self, _Newsize, _Val);
            }
            else
            {
                double* _Ptr = _Oldlast;
                self->_Mylast = buo(_Ptr, _Newsize - _Oldsize, (std.nm*)self);
            }
        }
        
    }

    internal static unsafe double* brx(double* _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Appends one value. If last has not reached end there is room, and buq writes in place. When
    /// the range is full, bur receives the last position as an integer together with the value.
    /// </summary>
    internal static unsafe double* bry(std.mt* self, double* value)
    {
        uint _Whereptr = (uint)self->_Mylast;
        if(_Whereptr != (uint)self->_Myend)
        {
            return buq(self, value);
        }
        
        return bur(self, _Whereptr, value);
    }

    internal static unsafe std.mt* brz(std.mt* _Val)
    {
        return _Val;
    }

    internal static unsafe void bsa(std.nm* _Left, std.nm* _Right)
    {
    }

    internal static unsafe std.nm* bsb(std.nm* _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Exchange: *_Val gets the new pointer and the previous pointer is returned. For example, if
    /// *_Val held p and *_New_val held q, *_Val now holds q and p is returned.
    /// </summary>
    internal static unsafe double* bsc(double** _Val, void** _New_val)
    {
        double* _Tmp = *_Val;
        *_Val = (double*)*_New_val;
        return _Tmp;
    }

    /// <summary>
    /// The three pointers are taken from the values the _Objs arguments point to. _Tag and _Val1
    /// are not used.
    /// </summary>
    internal static unsafe std.nn* bsd(std.nn* self, std._One_then_variadic_args_t _Tag, std.nm* _Val1, double** _Objs0, double** _Objs1, double** _Objs2)
    {
        self->_Myfirst = *_Objs0;
        self->_Mylast = *_Objs1;
        self->_Myend = *_Objs2;
        return self;
    }

    /// <summary>
    /// All three pointers start null; _Tag and _Val1 are not used.
    /// </summary>
    internal static unsafe std.nn* bse(std.nn* self, std._One_then_variadic_args_t _Tag, std.nm* _Val1)
    {
        self->_Myfirst = null;
        self->_Mylast = null;
        self->_Myend = null;
        return self;
    }

    internal static unsafe std.nn* bsg(std.nn* self, std._Zero_then_variadic_args_t _Tag)
    {
        self->_Myfirst = null;
        self->_Mylast = null;
        self->_Myend = null;
        return self;
    }

    /// <summary>
    /// Calls cbv on each element of [_First, _Last) in order. An empty range calls nothing, and _Al
    /// is not used.
    /// </summary>
    internal static unsafe void bsh(eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* _First, eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* _Last, std.no* _Al)
    {
        if(_First != _Last)
        {
            do
            {
                cbv((std.oj*)_First);
                _First = _First + 1;
            }
            while(_First != _Last);
        }
    }

    internal static unsafe void bsj(int* _First, int* _Last, std.nq* _Al)
    {
    }

    internal static unsafe void bsl(short* _First, short* _Last, std.ns* _Al)
    {
    }

    /// <summary>
    /// Same walk as bsh, calling bxs on each element.
    /// </summary>
    internal static unsafe void bso(eRCM_Kernel.classMain.ProSimDataTable* _First, eRCM_Kernel.classMain.ProSimDataTable* _Last, std.hx* _Al)
    {
        if(_First != _Last)
        {
            do
            {
                bxs(_First);
                _First = _First + 1;
            }
            while(_First != _Last);
        }
    }

    /// <summary>
    /// Same append shape as bry: bvl is used while last differs from end, and bvm gets the last
    /// position when the range is full.
    /// </summary>
    internal static unsafe std.dx* bsq(std.im* self, std.dx* value)
    {
        uint _Ptr_cont = (uint)self->_Mylast;
        if(_Ptr_cont != (uint)self->_Myend)
        {
            return bvl(self, value);
        }
        
        return bvm(self, _Ptr_cont, value);
    }

    internal static unsafe std.iu* bsr(std.iu* _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Exchange like bsc: stores the new pointer and returns the old one.
    /// </summary>
    internal static unsafe std.dx* bss(std.dx** _Val, void** _New_val)
    {
        std.dx* _Tmp = *_Val;
        *_Val = (std.dx*)*_New_val;
        return _Tmp;
    }

    /// <summary>
    /// The three pointers come from the pointed-to values; the tag and _Val1 are not read.
    /// </summary>
    internal static unsafe std.jf* bst(std.jf* self, std._One_then_variadic_args_t _Tag, std.iu* _Val1, std.dx** _Objs0, std.dx** _Objs1, std.dx** _Objs2)
    {
        self->_Myfirst = *_Objs0;
        self->_Mylast = *_Objs1;
        self->_Myend = *_Objs2;
        return self;
    }

    internal static unsafe std.jf* bsu(std.jf* self, std._One_then_variadic_args_t _Tag, std.iu* _Val1)
    {
        self->_Myfirst = null;
        self->_Mylast = null;
        self->_Myend = null;
        return self;
    }

    internal static unsafe std.jf* bsw(std.jf* self, std._Zero_then_variadic_args_t _Tag)
    {
        self->_Myfirst = null;
        self->_Mylast = null;
        self->_Myend = null;
        return self;
    }

    internal static unsafe void bsx(float* _First, float* _Last, std.iw* _Al)
    {
    }

    internal static unsafe sbyte* btb(sbyte* _Ptr)
    {
        return _Ptr;
    }

    /// <summary>
    /// Transfers the three pointers from _Right to self, then nulls _Right's. Afterward only self
    /// refers to that storage, and _Right reads as empty with count 0.
    /// </summary>
    internal static unsafe void btd(std.nu* self, std.nu* _Right)
    {
        self->_Myfirst = _Right->_Myfirst;
        self->_Mylast = _Right->_Mylast;
        self->_Myend = _Right->_Myend;
        _Right->_Myfirst = null;
        _Right->_Mylast = null;
        _Right->_Myend = null;
    }

    /// <summary>
    /// Returns self unchanged; _Al is not read.
    /// </summary>
    internal static unsafe std.nm* bte(std.nm* self, std.nm* _Al)
    {
        return self;
    }

    /// <summary>
    /// Returns the stored count exactly as it is held.
    /// </summary>
    internal static unsafe long btf(std.chrono.mv* self)
    {
        return self->__rep;
    }

    /// <summary>
    /// Reinterprets the same address as a different pointer type; nothing is read or changed.
    /// </summary>
    internal static unsafe std.nm* btg(std.mt* self)
    {
        return (std.nm*)self;
    }

    internal static unsafe std.nm* drn(std.mt* self)
    {
        return (std.nm*)self;
    }

    internal static unsafe std.no* bti(std.nj* self)
    {
        return (std.no*)self;
    }

    internal static unsafe std.nq* btk(std.nk* self)
    {
        return (std.nq*)self;
    }

    internal static unsafe std.ns* btm(std.nl* self)
    {
        return (std.ns*)self;
    }

    internal static unsafe std.hx* bto(std.fp* self)
    {
        return (std.hx*)self;
    }

    internal static unsafe std.iu* btq(std.iu* self, std.iu* _Al)
    {
        return self;
    }

    internal static unsafe std.iu* btr(std.im* self)
    {
        return (std.iu*)self;
    }

    internal static unsafe std.iu* drs(std.im* self)
    {
        return (std.iu*)self;
    }

    internal static unsafe std.iw* btt(std.ip* self)
    {
        return (std.iw*)self;
    }

    /// <summary>
    /// Returns the _Ok flag held in the sentry, marshalled as a one-byte bool.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool btv(std.gi.sentry* self)
    {
        return self->_Ok;
    }

    [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool bty(std.go.sentry* self)
    {
        return self->_Ok;
    }

    /// <summary>
    /// Like brh: stores only _Parg and ignores _Pstring.
    /// </summary>
    internal static unsafe std.cq* bub(std.cq* self, sbyte* _Parg, std._Container_base0* _Pstring)
    {
        self->_Ptr = _Parg;
        return self;
    }

    internal static unsafe sbyte* buc(std.ib* self)
    {
        return self->_Ptr;
    }

    /// <summary>
    /// Sets the size and writes a zero char at that index without checking capacity, so _New_size
    /// must lie within the buffer.
    /// </summary>
    internal static unsafe void bud(std.dx* self, uint _New_size)
    {
        self->_Mysize = _New_size;
        *(drb((std.gx*)self) + _New_size) = '\0';
    }

    /// <summary>
    /// Sizes are compared first, so strings of different lengths are unequal without reading any
    /// chars. Two empty strings are equal without calling wmemcmp. Otherwise wmemcmp compares
    /// _Left_size wide chars, and a result of 0 means equal.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static unsafe bool bem(std.dx* self, std.dx* _Right)
    {
        uint _Right_size = _Right->_Mysize;
        char* _Right_cont = bef((std.gx*)_Right);
        uint _Left_size = self->_Mysize;
        char* _Left_cont = bef((std.gx*)self);
        bool equal;
        if(_Left_size != _Right_size)
        {
            equal = false;
        }
        else if(_Left_size == 0)
        {
            equal = true;
        }
        else
        {
            equal = wmemcmp(_Left_cont, _Right_cont, _Left_size) == 0;
        }
        
        return equal;
    }

    /// <summary>
    /// Length of a zero-terminated byte string, not counting the terminator. "abc" gives 3, and an
    /// empty string gives 0 because the loop is skipped.
    /// </summary>
    internal static unsafe uint buh(sbyte* _First)
    {
        sbyte* _Next = _First;
        if(*_First != 0)
        {
            do
            {
                _Next = _Next + 1;
            }
            while(*_Next != 0);
        }
        
        return (uint)(_Next - _First);
    }

    /// <summary>
    /// Returns self unchanged; _Right is not read.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.nm* bui(std.nm* self, std.nm* _Right)
    {
        return self;
    }

    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe std.iu* buj(std.iu* self, std.iu* _Right)
    {
        return self;
    }

    /// <summary>
    /// Copies _Count chars into bytes, each cast to sbyte, and returns the position after the last
    /// byte written. A count of 0 writes nothing and returns _Dest.
    /// </summary>
    internal static unsafe sbyte* buk(char* _First, uint _Count, sbyte* _Dest)
    {
        if(_Count > 0)
        {
            do
            {
                *_Dest = (sbyte)*_First;
                _Dest = _Dest + 1;
                _First = _First + 1;
                _Count = _Count - 1;
            }
            while(_Count != 0);
        }
        
        return _Dest;
    }

    internal static unsafe char** bul(char** _Arg)
    {
        return _Arg;
    }

    internal static unsafe void bum(double* _First, double* _Last, std.nm* _Al)
    {
    }

    internal static unsafe double* bup(double* _Arg)
    {
        return _Arg;
    }

    internal static unsafe std.nm* bus(std.nm* _Arg)
    {
        return _Arg;
    }

    internal static unsafe double** but(double** _Arg)
    {
        return _Arg;
    }

    internal static unsafe double** buu(double** _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// byc moves the doubles, and the end position is recomputed as _Dest plus the element count.
    /// That matches what byc returns.
    /// </summary>
    internal static unsafe double* buv(double* _First, double* _Last, double* _Dest, std.nm* _Al)
    {
        byc(_First, _Last, _Dest);
        return _Dest + (_Last - _First);
    }

    internal static unsafe double* buw(double** _It)
    {
        return *_It;
    }

    internal static unsafe double* bux(double** _Val)
    {
        return *_Val;
    }

    internal static unsafe eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* buy(eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* _Ptr)
    {
        return _Ptr;
    }

    /// <summary>
    /// Runs cbv on a single element; _Al is not used.
    /// </summary>
    internal static unsafe void buz(std.no* _Al, eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* _Ptr)
    {
        cbv((std.oj*)_Ptr);
    }

    internal static unsafe eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* bvb(eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType** _It)
    {
        return *_It;
    }

    internal static unsafe int* bvc(int* _First, int* _Last, int* _Dest, std.nq* _Al)
    {
        byh(_First, _Last, _Dest);
        return _Dest + (_Last - _First);
    }

    internal static unsafe int* bvd(int** _It)
    {
        return *_It;
    }

    internal static unsafe short* bve(short* _First, short* _Last, short* _Dest, std.ns* _Al)
    {
        bym(_First, _Last, _Dest);
        return _Dest + (_Last - _First);
    }

    internal static unsafe short* bvf(short** _It)
    {
        return *_It;
    }

    internal static unsafe eRCM_Kernel.classMain.ProSimDataTable* bvg(eRCM_Kernel.classMain.ProSimDataTable* _Ptr)
    {
        return _Ptr;
    }

    internal static unsafe void bvh(std.hx* _Al, eRCM_Kernel.classMain.ProSimDataTable* _Ptr)
    {
        bxs(_Ptr);
    }

    internal static unsafe eRCM_Kernel.classMain.ProSimDataTable* bvj(eRCM_Kernel.classMain.ProSimDataTable** _It)
    {
        return *_It;
    }

    internal static unsafe std.dx* bvk(std.dx* _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Writes value into the slot at last via ayx, then advances last by one and returns the new
    /// element's address. bsq calls this only when last differs from end, so the slot is within
    /// capacity.
    /// </summary>
    internal static unsafe std.dx* bvl(std.im* self, std.dx* value)
    {
        ayx(self->_Mylast, value);
        std.dx* _Result = self->_Mylast;
        self->_Mylast = _Result + 1;
        return _Result;
    }

    internal static unsafe std.iu* bvn(std.iu* _Arg)
    {
        return _Arg;
    }

    internal static unsafe std.dx** bvo(std.dx** _Arg)
    {
        return _Arg;
    }

    internal static unsafe std.dx** bvp(std.dx** _Arg)
    {
        return _Arg;
    }

    internal static unsafe std.dx* bvr(std.dx** _It)
    {
        return *_It;
    }

    internal static unsafe float* bvs(float* _First, float* _Last, float* _Dest, std.iw* _Al)
    {
        bza(_First, _Last, _Dest);
        return _Dest + (_Last - _First);
    }

    internal static unsafe float* bvt(float** _It)
    {
        return *_It;
    }

    /// <summary>
    /// Passes all four arguments unchanged to the library search routine and returns its position
    /// result.
    /// </summary>
    internal static unsafe uint bvu(char* _Haystack, uint _Haystack_length, char* _Needle, uint _Needle_length)
    {
        return __std_find_last_of_trivial_pos_2(_Haystack, _Haystack_length, _Needle, _Needle_length);
    }

    /// <summary>
    /// Same forwarding as bvu, but to the first-of routine.
    /// </summary>
    internal static unsafe uint bvv(char* _Haystack, uint _Haystack_length, char* _Needle, uint _Needle_length)
    {
        return __std_find_first_of_trivial_pos_2(_Haystack, _Haystack_length, _Needle, _Needle_length);
    }

    internal static unsafe sbyte* bvx(sbyte* _Ptr)
    {
        return _Ptr;
    }

    internal static unsafe std.nm* bwa(std.nn* self)
    {
        return (std.nm*)self;
    }

    internal static unsafe std.nm* dru(std.nn* self)
    {
        return (std.nm*)self;
    }

    /// <summary>
    /// Stores the three given pointers as they are, with no ordering check between them.
    /// </summary>
    internal static unsafe std.nu* bwb(std.nu* self, double* _First, double* _Last, double* _End)
    {
        self->_Myfirst = _First;
        self->_Mylast = _Last;
        self->_Myend = _End;
        return self;
    }

    internal static unsafe std.nu* bwb(std.nu* self)
    {
        self->_Myfirst = null;
        self->_Mylast = null;
        self->_Myend = null;
        return self;
    }

    /// <summary>
    /// first is turned into an integer, and bth is called only when it is nonzero. A range that
    /// never held storage therefore calls nothing.
    /// </summary>
    internal static unsafe void bwc(std.nx* self)
    {
        uint _Ptr = (uint)self->_Myfirst;
        if(_Ptr != 0)
        {
            bth(_Ptr);
        }
    }

    internal static unsafe void bwd(std.mt* self, double* _First, double* _Last)
    {
    }

    /// <summary>
    /// cad is called when the requested capacity exceeds cah's value; caf is then always called
    /// with _Newcapacity.
    /// </summary>
    internal static unsafe void bwe(std.mt* self, uint _Newcapacity)
    {
        if(_Newcapacity > cah(self))
        {
            cad();
        }
        
        caf(self, _Newcapacity);
    }

    internal static unsafe std.nm* bui(std.nm* self)
    {
        return self;
    }

    internal static unsafe std.no* bwg(std.np* self)
    {
        return (std.no*)self;
    }

    internal static unsafe eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* bwj(std.no* self, uint _Count)
    {
        if(_Count > 357913941)
        {
            atu();
        }
        
        uint _Bytes = _Count * 12;
        return (eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType*)((_Bytes == 0) ? null : ((_Bytes < 0x1000) ? @new(_Bytes) : blq(_Bytes)));
    }

    internal static unsafe std.nq* bwl(std.nr* self)
    {
        return (std.nq*)self;
    }

    /// <summary>
    /// Same scheme with 4-byte ints: 1073741823 times 4 is 4294967292. For example, 2000 ints are
    /// 8000 bytes and take the blq path.
    /// </summary>
    internal static unsafe int* bwo(std.nq* self, uint _Count)
    {
        if(_Count > 1073741823)
        {
            atu();
        }
        
        uint _Bytes = _Count << 2;
        return (int*)((_Bytes == 0) ? null : ((_Bytes < 0x1000) ? @new(_Bytes) : blq(_Bytes)));
    }

    internal static unsafe std.ns* bwq(std.nt* self)
    {
        return (std.ns*)self;
    }

    /// <summary>
    /// Same scheme with 2-byte shorts: 2147483647 times 2 is 4294967294, the largest size that
    /// fits.
    /// </summary>
    internal static unsafe short* bwt(std.ns* self, uint _Count)
    {
        if(_Count > 2147483647)
        {
            atu();
        }
        
        uint _Bytes = _Count << 1;
        return (short*)((_Bytes == 0) ? null : ((_Bytes < 0x1000) ? @new(_Bytes) : blq(_Bytes)));
    }

    internal static unsafe std.hx* bww(std.hd* self)
    {
        return (std.hx*)self;
    }

    internal static unsafe eRCM_Kernel.classMain.ProSimDataTable* bwz(std.hx* self, uint _Count)
    {
        if(_Count > 51130563)
        {
            atu();
        }
        
        uint _Bytes = _Count * 84;
        return (eRCM_Kernel.classMain.ProSimDataTable*)((_Bytes == 0) ? null : ((_Bytes < 0x1000) ? @new(_Bytes) : blq(_Bytes)));
    }

    internal static unsafe std.iw* bxb(std.je* self)
    {
        return (std.iw*)self;
    }

    internal static unsafe std.iu* bxd(std.jf* self)
    {
        return (std.iu*)self;
    }

    internal static unsafe std.iu* dsa(std.jf* self)
    {
        return (std.iu*)self;
    }

    internal static unsafe std.me* bxe(std.me* self, std.dx* _First, std.dx* _Last, std.dx* _End)
    {
        self->_Myfirst = _First;
        self->_Mylast = _Last;
        self->_Myend = _End;
        return self;
    }

    internal static unsafe std.me* bxe(std.me* self)
    {
        self->_Myfirst = null;
        self->_Mylast = null;
        self->_Myend = null;
        return self;
    }

    /// <summary>
    /// Same null test as bwc, calling bts.
    /// </summary>
    internal static unsafe void bxf(std.ob* self)
    {
        uint _Ptr = (uint)self->_Myfirst;
        if(_Ptr != 0)
        {
            bts(_Ptr);
        }
    }

    /// <summary>
    /// Same shape as bwe, using cap for the bound, cal when it is exceeded and can for the request.
    /// </summary>
    internal static unsafe void bxg(std.im* self, uint _Newcapacity)
    {
        if(_Newcapacity > cap(self))
        {
            cal();
        }
        
        can(self, _Newcapacity);
    }

    internal static unsafe std.iu* buj(std.iu* self)
    {
        return self;
    }

    /// <summary>
    /// Float version of the bwo scheme, with the same 1073741823 limit.
    /// </summary>
    internal static unsafe float* bxj(std.iw* self, uint _Count)
    {
        if(_Count > 1073741823)
        {
            atu();
        }
        
        uint _Bytes = _Count << 2;
        return (float*)((_Bytes == 0) ? null : ((_Bytes < 0x1000) ? @new(_Bytes) : blq(_Bytes)));
    }

    /// <summary>
    /// blg is called when _Off is beyond the current size. The string is then cut to _Off chars and
    /// terminated there.
    /// </summary>
    internal static unsafe std.dx* ayt(std.dx* self, uint _Off)
    {
        if(self->_Mysize < _Off)
        {
            blg();
        }
        
        self->_Mysize = _Off;
        *(drb((std.gx*)self) + _Off) = '\0';
        return self;
    }

    /// <summary>
    /// Adds _Ch through bue and returns self, so calls can be chained.
    /// </summary>
    internal static unsafe std.dx* ayu(std.dx* self, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.U2)] char _Ch)
    {
        bue(self, _Ch);
        return self;
    }

    /// <summary>
    /// Narrow counterpart of bud: sets the size and writes a zero byte at that index with no check.
    /// </summary>
    internal static unsafe void bxn(std.dv* self, uint _New_size)
    {
        self->_Mysize = _New_size;
        *(drc((std.gu*)self) + _New_size) = 0;
    }

    /// <summary>
    /// Narrow counterpart of ayt, calling blj when _Off exceeds the size.
    /// </summary>
    internal static unsafe std.dv* bfd(std.dv* self, uint _Off)
    {
        if(self->_Mysize < _Off)
        {
            blj();
        }
        
        self->_Mysize = _Off;
        *(drc((std.gu*)self) + _Off) = 0;
        return self;
    }

    /// <summary>
    /// Adds _Ch through bfb and returns self.
    /// </summary>
    internal static unsafe std.dv* bxo(std.dv* self, sbyte _Ch)
    {
        bfb(self, _Ch);
        return self;
    }

    /// <summary>
    /// Writes _Ch into _Count consecutive slots. Unlike the copy helpers, it returns _First, not
    /// the end position. A count of 0 writes nothing.
    /// </summary>
    internal static unsafe char* bjq(char* _First, uint _Count, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.U2)] char _Ch)
    {
        char* _Next = _First;
        {
            uint _Ichar = _Count;
            if(0 < _Count)
            {
                do
                {
                    *_Next = _Ch;
                    _Next = _Next + 1;
                    _Ichar = _Ichar - 1;
                }
                while(_Ichar > 0);
            }
            
        }
        
        return _First;
    }

    /// <summary>
    /// Runs cbv on the element. Only when bit 0 of _Flags is set is the 12-byte block released.
    /// self is returned in both cases.
    /// </summary>
    internal static unsafe void* bxp(eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* self, uint _Flags)
    {
        cbv((std.oj*)self);
        if((_Flags & 1) != 0)
        {
            delete(self, 12);
        }
        
        return self;
    }

    /// <summary>
    /// Same as bxp with bxs and an 84-byte block.
    /// </summary>
    internal static unsafe void* bxq(eRCM_Kernel.classMain.ProSimDataTable* self, uint _Flags)
    {
        bxs(self);
        if((_Flags & 1) != 0)
        {
            delete(self, 84);
        }
        
        return self;
    }

    internal static unsafe void bxr(eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* self)
    {
        cbv((std.oj*)self);
    }

    /// <summary>
    /// The count is passed by reference but read once and handed to cbu by value.
    /// </summary>
    internal static unsafe double* bxt(std.nm* _Al, uint* _Count)
    {
        return cbu(_Al, *_Count);
    }

    internal static unsafe double* bxu(double* _First, double* _Last, double* _Dest, std.nm* _Al)
    {
        byc(_First, _Last, _Dest);
        return _Dest + (_Last - _First);
    }

    internal static unsafe double* bxv(double** _It)
    {
        return *_It;
    }

    internal static unsafe double* bxw(double* _Ptr)
    {
        return _Ptr;
    }

    internal static unsafe void bxz(double* _Obj, double* _Val)
    {
        *_Obj = *_Val;
    }

    internal static unsafe void bya(std.nm* _Al, double* _Ptr, double* _Val)
    {
        *_Ptr = *_Val;
    }

    internal static unsafe double** byb(double** _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// The count is in bytes, so 3 doubles are 24 bytes. memmove permits overlapping source and
    /// destination. The result is _Dest advanced by the same byte count.
    /// </summary>
    internal static unsafe double* byc(double* _First, double* _Last, double* _Dest)
    {
        uint _Count = (uint)((byte*)_Last - (byte*)_First);
        memmove(_Dest, _First, _Count);
        return (double*)((byte*)_Dest + _Count);
    }

    internal static unsafe eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* bye(eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// ccl builds a copy of value in the slot at last, and then last is advanced. There is no
    /// capacity test here, so the caller must leave room.
    /// </summary>
    internal static unsafe void byf(std.od* self, eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* value)
    {
        eRCM_Kernel.classZMethods.ProSimPreCalcAllDataType* _Last = self->_Mylast;
        ccl((std.oj*)_Last, (std.oj*)value);
        self->_Mylast = self->_Mylast + 1;
    }

    internal static unsafe int* byg(int* _Ptr)
    {
        return _Ptr;
    }

    /// <summary>
    /// Int version of byc: the size is in bytes and memmove handles overlap.
    /// </summary>
    internal static unsafe int* byh(int* _First, int* _Last, int* _Dest)
    {
        uint _Count = (uint)((byte*)_Last - (byte*)_First);
        memmove(_Dest, _First, _Count);
        return (int*)((byte*)_Dest + _Count);
    }

    internal static unsafe int* byi(int** _Val)
    {
        return *_Val;
    }

    internal static unsafe short* byk(short* _Arg)
    {
        return _Arg;
    }

    internal static unsafe short* byl(short* _Ptr)
    {
        return _Ptr;
    }

    /// <summary>
    /// Short version of byc; 4 shorts move 8 bytes.
    /// </summary>
    internal static unsafe short* bym(short* _First, short* _Last, short* _Dest)
    {
        uint _Count = (uint)((byte*)_Last - (byte*)_First);
        memmove(_Dest, _First, _Count);
        return (short*)((byte*)_Dest + _Count);
    }

    internal static unsafe short* byn(short** _Val)
    {
        return *_Val;
    }

    internal static unsafe eRCM_Kernel.classMain.ProSimDataTable* byp(eRCM_Kernel.classMain.ProSimDataTable* _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Like byf, but ccc does the construction; the caller must leave room.
    /// </summary>
    internal static unsafe void byq(std.og* self, eRCM_Kernel.classMain.ProSimDataTable* value)
    {
        ccc(self->_Mylast, value);
        self->_Mylast = self->_Mylast + 1;
    }

    internal static unsafe std.dx* byr(std.dx* _Ptr)
    {
        return _Ptr;
    }

    internal static unsafe void bys(std.iu* _Al, std.dx* _Ptr, std.dx* _Val)
    {
        ayx(_Ptr, _Val);
    }

    /// <summary>
    /// Reads the count once and hands it to cby.
    /// </summary>
    internal static unsafe std.dx* byt(std.iu* _Al, uint* _Count)
    {
        return cby(_Al, *_Count);
    }

    internal static unsafe std.dx* byv(std.dx** _It)
    {
        return *_It;
    }

    internal static unsafe std.dx** byw(std.dx** _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// ayx writes the string at last, then last is advanced; the caller must leave room.
    /// </summary>
    internal static unsafe void byx(std.oh* self, std.dx* value)
    {
        ayx(self->_Mylast, value);
        self->_Mylast = self->_Mylast + 1;
    }

    internal static unsafe float* byy(float* _Arg)
    {
        return _Arg;
    }

    internal static unsafe float* byz(float* _Ptr)
    {
        return _Ptr;
    }

    /// <summary>
    /// Float version of byc; 5 floats move 20 bytes.
    /// </summary>
    internal static unsafe float* bza(float* _First, float* _Last, float* _Dest)
    {
        uint _Count = (uint)((byte*)_Last - (byte*)_First);
        memmove(_Dest, _First, _Count);
        return (float*)((byte*)_Dest + _Count);
    }

    internal static unsafe float* bzb(float** _Val)
    {
        return *_Val;
    }

    /// <summary>
    /// Size check matching bwj: counts above 357913941 call atu first, then the count times 12 is
    /// returned.
    /// </summary>
    internal static uint bze(uint _Count)
    {
        if(_Count > 357913941)
        {
            atu();
        }
        
        return _Count * 12;
    }

    /// <summary>
    /// Matches bxj's limit; for example, 10 floats give 40.
    /// </summary>
    internal static uint bzf(uint _Count)
    {
        if(_Count > 1073741823)
        {
            atu();
        }
        
        return _Count * sizeof(float);
    }

    /// <summary>
    /// Matches bwz's limit; for example, 3 elements give 252.
    /// </summary>
    internal static uint bzg(uint _Count)
    {
        if(_Count > 51130563)
        {
            atu();
        }
        
        return _Count * 84;
    }

    /// <summary>
    /// Moves first up to last and returns it, so the range [first, last) becomes empty.
    /// </summary>
    internal static unsafe float* bzh(std.oi* self)
    {
        float* _Mylast = self->_Mylast;
        self->_Myfirst = _Mylast;
        return _Mylast;
    }

    internal static unsafe void bzi(std.oi* self)
    {
    }

    /// <summary>
    /// Both first and last start at _Dest, making an empty range there; _Al_ is stored for later
    /// use.
    /// </summary>
    internal static unsafe std.oi* bzj(std.oi* self, float* _Dest, std.iw* _Al_)
    {
        self->_Myfirst = _Dest;
        self->_Mylast = _Dest;
        self->_Al = _Al_;
        return self;
    }

    /// <summary>
    /// Same as bzh for string elements.
    /// </summary>
    internal static unsafe std.dx* bzk(std.oh* self)
    {
        std.dx* _Mylast = self->_Mylast;
        self->_Myfirst = _Mylast;
        return _Mylast;
    }

    /// <summary>
    /// Same initialisation as bzj for string elements.
    /// </summary>
    internal static unsafe std.oh* bzm(std.oh* self, std.dx* _Dest, std.iu* _Al_)
    {
        self->_Myfirst = _Dest;
        self->_Mylast = _Dest;
        self->_Al = _Al_;
        return self;
    }
}
