namespace Interop.FenOdbcForNet
{
	/// <summary>
	/// The coclass interface of the host's FenOdbcForNet COM object, the type the host hands to
	/// CUniServer.NacistKonfiguraciAplikaciZDatabazeFenix. The object itself belongs to the host.
	/// </summary>
	public interface CFenOdbcForNet : _CFenOdbcForNet
	{
	}
}
