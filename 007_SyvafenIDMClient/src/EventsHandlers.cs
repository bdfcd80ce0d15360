using System;
using Syvafen.IDM.Client.Business;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Delegát vstupních údajů pro návrat dat    
    /// </summary>
    /// <param name="returnObject"></param>
    public delegate void RelationDataPickHandler(object returnObject);

    /// <summary>
    /// UdalostVyberuDat
    /// </summary>
    /// <param name="returnObject"></param>
    public delegate void UdalostVyberuDat(object returnObject);

    /// <summary>
    /// UdalostVyberuDat
    /// </summary>
    /// <param name="returnObject"></param>
    /// <param name="jeAdmin"></param>
    public delegate void UdalostVyberuDatOpravneniF2(object returnObject, Boolean jeAdmin);
}
