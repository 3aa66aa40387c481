/*
 * Names standard COM HRESULT values as int constants, for comparing against the codes that the
 * native statistics calls return.
 */
namespace brateRo.Statistics
{
    public sealed class HResultConstants
    {
        public const int S_OK = 0;
        /// <summary>
        /// unchecked lets a hex literal above int.MaxValue become a negative int, which matches how
        /// failure HRESULTs compare below zero.
        /// </summary>
        public const int E_ABORT = unchecked((int)0x80004004);
        public const int E_ACCESSDENIED = unchecked((int)0x80070005);
        public const int E_FAIL = unchecked((int)0x80004005);
        public const int E_HANDLE = unchecked((int)0x80070006);
        public const int E_INVALIDARG = unchecked((int)0x80070057);
        public const int E_NOINTERFACE = unchecked((int)0x80004002);
        public const int E_NOTIMPL = unchecked((int)0x80004001);
        public const int E_OUTOFMEMORY = unchecked((int)0x8007000E);
        public const int E_POINTER = unchecked((int)0x80004003);
        public const int E_UNEXPECTED = unchecked((int)0x8000FFFF);
        public const int OLE_E_BLANK = unchecked((int)0x80040007);
    }
}
