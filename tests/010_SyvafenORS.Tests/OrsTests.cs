using System;
using System.Collections.Generic;
using System.Reflection;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.ORS.Business;
using Syvafen.ORS.Properties;
using Xunit;

namespace Syvafen.ORS.Tests
{
    // Under Mono the OLE DB provider is not implemented: a save that passes its checks ends at that call.
    public class OrsTests
    {
        // A signed-in session that holds only the listed function codes.
        private class GrantedSession : Session
        {
            private readonly int[] granted;
            public readonly List<int> Asked = new List<int>();
            public GrantedSession(params int[] granted) { this.granted = granted; }
            public override void Odhlasit() { }
            public override bool JeOpravnenProFunkci(int fceKod)
            {
                Asked.Add(fceKod);
                return Array.IndexOf(granted, fceKod) >= 0;
            }
        }

        private static Exception SaveError(Action save)
        {
            DataException ex = Assert.Throws<DataException>(save);
            return ex.InnerException;
        }

        [Fact]
        public void EachStructureIsSavedOnlyWithItsOwnPermission()
        {
            GrantedSession orgOnly = new GrantedSession(302);
            Instance.CreateSession(orgOnly);
            try
            {
                Assert.Equal("Nemáte dostatečná oprávnění k provedení této operace.", SaveError(() => new Budova().Ulozit()).Message);
                Assert.Equal("Nemáte dostatečná oprávnění k provedení této operace.", SaveError(() => new Areal().Ulozit()).Message);
                Assert.Equal("Nemáte dostatečná oprávnění k provedení této operace.", SaveError(() => new Stanoviste().Ulozit()).Message);
                Assert.IsType<NotImplementedException>(SaveError(() => new OrganizacniJednotka().Ulozit()));
                Assert.Equal(new[] { 402, 402, 402, 302 }, orgOnly.Asked);

                Instance.CreateSession(new GrantedSession(402));
                Assert.IsType<NotImplementedException>(SaveError(() => new Budova().Ulozit()));
                Assert.Equal("Nemáte dostatečná oprávnění k provedení této operace.", SaveError(() => new OrganizacniJednotka().Ulozit()).Message);
            }
            finally
            {
                Instance.DestroySession();
            }
        }

        // A record as the lists load it: only its id is set.
        private static T Stored<T>(string idField) where T : new()
        {
            T record = new T();
            typeof(T).GetField(idField, BindingFlags.NonPublic | BindingFlags.Instance).SetValue(record, 5);
            return record;
        }

        [Fact]
        public void StoredStructureIsDeletedOnlyWithTheRightItIsSavedWith()
        {
            Instance.CreateSession(new GrantedSession());
            try
            {
                foreach (Action smazat in new Action[] {
                    () => Stored<Funkce>("_idFunkce").Smazat(),
                    () => Stored<OrganizacniJednotka>("_IdOrgJednotka").Smazat(),
                    () => Stored<Stanoviste>("_IdStanoviste").Smazat(),
                    () => Stored<Adresa>("_IdAdresa").Smazat(),
                    () => Stored<Areal>("_IdAreal").Smazat(),
                    () => Stored<Budova>("_IdBudova").Smazat(),
                    () => Stored<CastBudovy>("_IdCastBudovy").Smazat(),
                    () => Stored<Mistnost>("_IdMistnost").Smazat(),
                    () => Stored<OkruhPusobnosti>("_IdOkruhPusobnosti").Smazat(),
                    () => Stored<PovereniPusobnosti>("_IdPovereniPusobnosti").Smazat(),
                    () => Stored<Uvazek>("_idUvazek").Smazat() })
                {
                    Assert.Equal("Nemáte dostatečná oprávnění k provedení této operace.", SaveError(smazat).Message);
                }

                Instance.CreateSession(new GrantedSession(302, 402));
                Assert.IsType<NotImplementedException>(SaveError(() => Stored<OrganizacniJednotka>("_IdOrgJednotka").Smazat()));
            }
            finally
            {
                Instance.DestroySession();
            }
        }

        [Fact]
        public void PlacementCanBeSavedAndAnUnsavedOneIsNotDeleted()
        {
            Umisteni umisteni = new Umisteni { Nazev = "Kancelář 12" };
            umisteni.Smazat();
            Assert.IsType<NotImplementedException>(SaveError(() => umisteni.Ulozit()));
            Assert.Equal("Budova", Resources.Budova);
        }

        [Fact]
        public void NewRecordWithoutLinkReadsNoLinkedRecord()
        {
            Assert.Null(new Budova().Areal);
            Assert.Null(new Funkce().OrganizacniJednotkaNazev);
        }
    }
}
