/*
 * Declares the login session: the logged-in employee, login state, login and logout, and
 * permission checks by class or function code. Every member is virtual and throws
 * NotImplementedException, so a subclass must override each member that is called on it. AuditLog,
 * for one, reads PrihlasenyZamestnanec of the active session.
 */
namespace Syvafen.Core.Data
{
    using System;
    using System.Net.Security;

    public abstract class Session
    {
        public virtual IZamestnanec PrihlasenyZamestnanec
        {
            get { throw new NotImplementedException(); }
        }

        public virtual bool PrihlasenDomenove
        {
            get { throw new NotImplementedException(); }
            set { throw new NotImplementedException(); }
        }

        public virtual string VstupniParametr
        {
            get { throw new NotImplementedException(); }
            set { throw new NotImplementedException(); }
        }

        public virtual enStavPrihlaseni Stav
        {
            get { throw new NotImplementedException(); }
        }

        public virtual bool Prihlasit(string usrName, string usrPassword)
        {
            throw new NotImplementedException();
        }

        public virtual bool PrihlasitDomenove(string usrDomain, string usrLogin)
        {
            throw new NotImplementedException();
        }

        public virtual enOpravneniKlienta VratOpravneniProTridu(enTrida trida)
        {
            throw new NotImplementedException();
        }

        public virtual bool JeOpravnenProFunkci(int fceKod)
        {
            throw new NotImplementedException();
        }

        public virtual void Odhlasit()
        {
            throw new NotImplementedException();
        }
    }
}
