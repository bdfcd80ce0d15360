using System.Collections.ObjectModel;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Vůči datovému zdroji je sada dat (<typeparamref name="TDetail"/>) svázána s jedním datovým objektem.
	/// </summary>
	public interface IDetailDataFinder<TDetail, TMaster>
	{
		/// <summary>
		/// Returns the collection of details bound to one master object.
		/// </summary>
		Collection<TDetail> FindDetailDataFor( TMaster master );
	}
}
