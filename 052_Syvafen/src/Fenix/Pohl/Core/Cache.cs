/*
 * Keeps one shared cache tied to the CDbServer object it was built for; asking for it with a
 * different server object discards the old instance and everything it held. Within an instance,
 * TypPohledavky and Kalendar objects are created on first request by id and reused afterwards. The
 * Configuration is held for one ic at a time and rebuilt when another ic is asked for.
 */
using System.Collections.Generic;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.Business;

namespace Syvafen.Fenix.Pohl.Core
{
    public class Cache
    {
        private readonly CDbServer _dbServer;
        /// <summary>
        /// The one shared instance; replaced whenever Instance is called with a different server
        /// object.
        /// </summary>
        private static Cache _instance;
        private Configuration _config;
        private readonly IDictionary<short, TypPohledavky> _typPohledavkySeznam;
        private readonly IDictionary<int, Kalendar> _kalendarSeznamSeznam;

        public static Cache Instance(CDbServer dbServer)
        {
            // The comparison is by reference, so Instance(a), then Instance(b), then Instance(a)
            // again yields three separate caches, each starting with empty dictionaries.
            if (_instance != null && !ReferenceEquals(dbServer, _instance._dbServer))
            {
                _instance = null;
            }

            return _instance ?? (_instance = new Cache(dbServer));
        }

        public TypPohledavky GetTypPohledavky(short typPohledavkyId)
        {
            // On a miss the object is built from the id alone and stored, so later calls with the
            // same id return that same object.
            if (!_typPohledavkySeznam.TryGetValue(typPohledavkyId, out TypPohledavky typPohledavky))
            {
                typPohledavky = new TypPohledavky(typPohledavkyId);
                _typPohledavkySeznam.Add(typPohledavkyId, typPohledavky);
            }

            return typPohledavky;
        }

        public Kalendar GetKalendar(int kalendarId)
        {
            if (!_kalendarSeznamSeznam.TryGetValue(kalendarId, out Kalendar kalendar))
            {
                kalendar = new Kalendar(kalendarId);
                _kalendarSeznamSeznam.Add(kalendarId, kalendar);
            }

            return kalendar;
        }

        internal Configuration Configuration(decimal ic)
        {
            if ((_config != null))
            {
                // Decimal Equals compares numeric value, so 12345m and 12345.00m count as the same
                // ic and keep the loaded configuration.
                if (!_config.Ic.Equals(ic))
                {
                    _config = null;
                }
            }
            if (_config == null)
            {
                _config = new Configuration();
                _config.Nacist(ic);
            }

            return _config;
        }

        /// <summary>
        /// Private, so Instance is the only way to create a cache.
        /// </summary>
        Cache(CDbServer dbServer)
        {
            _dbServer = dbServer;
            _typPohledavkySeznam = new Dictionary<short, TypPohledavky>();
            _kalendarSeznamSeznam = new Dictionary<int, Kalendar>();
        }
    }
}
