using Syvafen.Fenix.Spol;
using Xunit;

public class EnZpusobUhradyTests
{
    [Fact]
    public void StoredPaymentMethodNumbersStayFixed()
    {
        Assert.Equal(0, (int)default(enZpusobUhrady));
        Assert.Equal(4, (int)enZpusobUhrady.enZpusobUhrady_SIPO_z_POH);
        Assert.Equal(7, (int)enZpusobUhrady.enZpusobUhrady_pokladnou_z_POH);
    }
}
