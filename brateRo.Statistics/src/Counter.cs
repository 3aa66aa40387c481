/*
 * Wraps one native counter keyed by a GUID: the constructor registers it, IncCounter adds to it,
 * and each native call stores its HRESULT in LastActionHResult, the only place where the
 * registration result is kept.
 */
using System;
using brateRo.Common.Interfaces;

namespace brateRo.Statistics
{
    public class Counter : ICounter, IHResultHolder
    {
        /// <summary>
        /// Not readonly, since it is passed by ref to native calls.
        /// </summary>
        private Guid _keyGuid;

        private readonly string _name;

        public int LastActionHResult { get; private set; }

        public string LastActionResultStr
        {
            get { return LastActionHResult.ToString("X8"); }
        }

        public Guid KeyGuid
        {
            get { return _keyGuid; }
        }

        public string Name
        {
            get { return _name; }
        }

        public Counter(Guid key, string name)
        {
            _keyGuid = key;
            _name = name;

            Register();
        }

        public bool IncCounter(uint count)
        {
            int hResult = UnmanagedMethods.IncCounter(ref _keyGuid, count);

            LastActionHResult = hResult;
            // Non-negative HRESULTs count as success, so S_OK (0) gives true.
            return hResult >= 0;
        }
        
        private bool Register()
        {
            int hResult = UnmanagedMethods.RegisterCounter(ref _keyGuid, _name);

            LastActionHResult = hResult;
            return hResult >= 0;
        }
    }
} 
