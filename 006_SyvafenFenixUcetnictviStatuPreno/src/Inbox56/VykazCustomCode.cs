/*
 * Gives report headers one way to read and write their contact, filling and checking persons. The
 * base header type's virtual accessors return null, and its setters do nothing. Each derived
 * header overrides only the pairs backed by its own XML elements. Each override creates the
 * element on first set and then writes name, email and phone onto it. In the final statement
 * header a blank email leaves the stored email untouched.
 */
namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56;

using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

public partial class VykazHlavickaType: IVykazHlavicka, IVykazHlavickaOsobaKontaktni, IVykazHlavickaOsobaOdpovedna, IVykazHlavickaOsobaKontaktniRozpocet
{
    /// <inheritdoc />
    public virtual IOsobaKontaktni? GetOsobaKontaktni()
    {
        // Headers without a contact element get null here and ignore the matching setter, so
        // callers can use these methods on any header type.
        return null;
    }

    /// <inheritdoc />
    public virtual void SetOsobaKontaktni(string? jmeno, string? email, string? telefon)
    {
    }

    /// <inheritdoc />
    public virtual IOsobaOdpovedna? GetOsobaVyplnujici()
    {
        return null;
    }

    /// <inheritdoc />
    public virtual void SetOsobaVyplnujici(string? jmeno, string? email, string? telefon)
    {
    }

    /// <inheritdoc />
    public virtual IOsobaOdpovedna? GetOsobaKontrolujici()
    {
        return null;
    }

    /// <inheritdoc />
    public virtual void SetOsobaKontrolujici(string? jmeno, string? email, string? telefon)
    {
    }

    /// <inheritdoc />
    public virtual IOsobaKontaktni? GetOsobaKontaktniRozpocet()
    {
        return null;
    }

    /// <inheritdoc />
    public virtual void SetOsobaKontaktniRozpocet(string? jmeno, string? email, string? telefon)
    {
    }
}

public partial class VykazKonsolidacniHlavickaType
{
    /// <inheritdoc />
    public override IOsobaKontaktni? GetOsobaKontaktni()
    {
        return OsobaKontaktni;
    }

    /// <inheritdoc />
    public override void SetOsobaKontaktni(string? jmeno, string? email, string? telefon)
    {
        // The element is created only when missing, so repeated calls reuse one instance. Each
        // call overwrites all three values, null included.
        OsobaKontaktni ??= new OsobaKontaktniType();

        OsobaKontaktni.JmenoValue = jmeno;
        OsobaKontaktni.EmailValue = email;
        OsobaKontaktni.TelefonValue = telefon;
    }
}

public partial class VykazFin212M2026HlavickaType
{
    /// <inheritdoc />
    public override IOsobaKontaktni? GetOsobaKontaktniRozpocet()
    {
        return OsobaKontaktniRozpocet;
    }

    /// <inheritdoc />
    public override void SetOsobaKontaktniRozpocet(string? jmeno, string? email, string? telefon)
    {
        // This type derives from the consolidation header, so it also inherits that header's
        // OsobaKontaktni overrides next to this budget contact.
        OsobaKontaktniRozpocet ??= new OsobaKontaktniType();

        OsobaKontaktniRozpocet.JmenoValue = jmeno;
        OsobaKontaktniRozpocet.EmailValue = email;
        OsobaKontaktniRozpocet.TelefonValue = telefon;
    }
}

public partial class VykazUcetniHlavickaType
{
    /// <inheritdoc />
    public override IOsobaKontaktni? GetOsobaKontaktni()
    {
        return OsobaKontaktni;
    }

    /// <inheritdoc />
    public override void SetOsobaKontaktni(string? jmeno, string? email, string? telefon)
    {
        // Same lazy creation as the consolidation header, since this type keeps its own
        // OsobaKontaktni element.
        OsobaKontaktni ??= new OsobaKontaktniType();

        OsobaKontaktni.JmenoValue = jmeno;
        OsobaKontaktni.EmailValue = email;
        OsobaKontaktni.TelefonValue = telefon;
    }
}

public partial class VykazUcetStatniZaverecnyHlavickaType
{
    /// <inheritdoc />
    public override IOsobaOdpovedna? GetOsobaVyplnujici()
    {
        return OsobaVyplnujici;
    }

    /// <inheritdoc />
    public override void SetOsobaVyplnujici(string? jmeno, string? email, string? telefon)
    {
        OsobaVyplnujici ??= new OsobaOdpovednaType();

        OsobaVyplnujici.JmenoValue = jmeno;

        // A null, empty or whitespace email keeps the current value. For example, setting "a@b"
        // and then "" still leaves "a@b", while name and phone are replaced even by null.
        if (!string.IsNullOrWhiteSpace(email))
        {
            OsobaVyplnujici.EmailValue = email;
        }

        OsobaVyplnujici.TelefonValue = telefon;
    }

    /// <inheritdoc />
    public override IOsobaOdpovedna? GetOsobaKontrolujici()
    {
        return OsobaKontrolujici;
    }

    /// <inheritdoc />
    public override void SetOsobaKontrolujici(string? jmeno, string? email, string? telefon)
    {
        // Creates the checking person on first use. Later calls update the same instance.
        OsobaKontrolujici ??= new OsobaOdpovednaType();

        OsobaKontrolujici.JmenoValue = jmeno;

        // Same blank-email rule as the filling person.
        if (!string.IsNullOrWhiteSpace(email))
        {
            OsobaKontrolujici.EmailValue = email;
        }

        OsobaKontrolujici.TelefonValue = telefon;
    }
}

public partial class PartnerIdentifikaceType : IPartnerIdentifikaceType
{
}

public partial class PartnerSubjektOsobaIdentifikaceType : IPartnerSubjektOsobaIdentifikaceType
{
}

public partial class IdentifikatorType : IIdentifikatorType, IValueString
{
}
