namespace Syvafen.Fenix.Spol
{
    /// <summary>
    /// Where a described object stands against its database row; CDbServer.ZapsatDoDbPodleStavu
    /// writes by it. The callers were written against several versions of this enum, so each state
    /// carries all the names they use.
    /// </summary>
    public enum enStavDbObjektu
    {
        /// <summary>Not set yet: the first change makes the object new.</summary>
        NULL = 0,
        Neznamy = NULL,
        sdb_Neurcen = NULL,

        /// <summary>New object, not yet in the database: saving inserts it.</summary>
        enStavDbObjektu_NoveVytvoreny = 1,
        enStavDbObjektu_Novy = enStavDbObjektu_NoveVytvoreny,
        Novy = enStavDbObjektu_NoveVytvoreny,
        lNovy = enStavDbObjektu_NoveVytvoreny,
        vzNovy = enStavDbObjektu_NoveVytvoreny,
        enDbsNovaData = enStavDbObjektu_NoveVytvoreny,
        NovyNezapsane = enStavDbObjektu_NoveVytvoreny,
        NovyNezapsany = enStavDbObjektu_NoveVytvoreny,
        NovyNezapsanyDoDb = enStavDbObjektu_NoveVytvoreny,
        sdb_NaNovySql = enStavDbObjektu_NoveVytvoreny,
        Vytvoren = enStavDbObjektu_NoveVytvoreny,
        ZNovaZalozen = enStavDbObjektu_NoveVytvoreny,

        /// <summary>In the database and unchanged: saving writes nothing.</summary>
        enStavDbObjektu_JeVDb = 2,
        enStavDbObjektu_Ulozeny = enStavDbObjektu_JeVDb,
        Existuje = enStavDbObjektu_JeVDb,
        Nacteny = enStavDbObjektu_JeVDb,
        NactenyBezZmeny = enStavDbObjektu_JeVDb,
        NactenyBezeZmeny = enStavDbObjektu_JeVDb,
        NactenyZDb = enStavDbObjektu_JeVDb,
        Nezmeneno = enStavDbObjektu_JeVDb,
        ObjektNacten = enStavDbObjektu_JeVDb,
        Precten = enStavDbObjektu_JeVDb,
        vzPuvodni = enStavDbObjektu_JeVDb,
        Puvodni = enStavDbObjektu_JeVDb,
        enDbsUlozenaData = enStavDbObjektu_JeVDb,

        /// <summary>In the database and changed: saving updates the row.</summary>
        enStavDbObjektu_ZmenenyJeVDb = 3,
        Pozmeneny = enStavDbObjektu_ZmenenyJeVDb,
        Upraveny = enStavDbObjektu_ZmenenyJeVDb,

        /// <summary>In the database and marked for deletion: saving deletes the row.</summary>
        enStavDbObjektu_SmazanyJeVDb = 4,
        enStavDbObjektu_KeSmazani = enStavDbObjektu_SmazanyJeVDb,
        KeSmazani = enStavDbObjektu_SmazanyJeVDb,
        Smazany = enStavDbObjektu_SmazanyJeVDb,
        Smazat = enStavDbObjektu_SmazanyJeVDb,
        SmazatNacteny = enStavDbObjektu_SmazanyJeVDb,
        ZmenenyKeSmazani = enStavDbObjektu_SmazanyJeVDb,
        enDbsKeSmazani = enStavDbObjektu_SmazanyJeVDb,
        vzSmazany = enStavDbObjektu_SmazanyJeVDb,
        NovySKombinaci = enStavDbObjektu_SmazanyJeVDb,

        /// <summary>Not in the database (deleted, or new and dropped): saving writes nothing.</summary>
        enStavDbObjektu_NeniVDb = 5,
        NovySmazany = enStavDbObjektu_NeniVDb,
    }

    /// <summary>Kind of payment symbol; its callers import the type but name no member.</summary>
    public enum enTypPlatSym
    {
    }
}
