using System.Threading;
using System.Threading.Tasks;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
    /// <summary>
    /// Waiting for a task that ends early when the token is cancelled (OperationCanceledException).
    /// </summary>
    internal static class TaskExtensions
    {
        public static async Task<T> WaitAsync<T>(this Task<T> task, CancellationToken cancellationToken)
        {
            var cancelled = new TaskCompletionSource<T>();
            using (cancellationToken.Register(() => cancelled.TrySetCanceled(cancellationToken)))
                return await (await Task.WhenAny(task, cancelled.Task).ConfigureAwait(false)).ConfigureAwait(false);
        }
    }
}
