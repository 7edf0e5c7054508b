using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Threading;
using System.Threading.Tasks;
using System.Web.UI;

// Mono's System.Web has no PageAsyncTask(Func<Task>) constructor, and it runs registered tasks on
// a thread without the request's context: the task is run here, when it is registered, to its end
// on the request thread (its awaits come back to that thread); the page gets an empty task.
public static class PageAsyncTasks
{
    public static PageAsyncTask Of(Func<Task> handler)
    {
        Pump.Run(handler);
        return new PageAsyncTask(
            (sender, e, callback, state) => Task.FromResult(0),
            result => { }, null, null);
    }

    sealed class Pump : SynchronizationContext
    {
        readonly BlockingCollection<KeyValuePair<SendOrPostCallback, object>> queue = new BlockingCollection<KeyValuePair<SendOrPostCallback, object>>();

        System.Web.HttpContext context = System.Web.HttpContext.Current;

        // Each continuation gets the request's HttpContext back (Mono keeps it in the call context).
        public override void Post(SendOrPostCallback d, object state)
        {
            queue.Add(new KeyValuePair<SendOrPostCallback, object>(s => { System.Web.HttpContext.Current = context; d(s); }, state));
        }

        public static void Run(Func<Task> handler)
        {
            SynchronizationContext previous = Current;
            Pump pump = new Pump();
            SetSynchronizationContext(pump);
            try
            {
                // Awaits taken without the execution context keep the HttpContext set by Post.
                using (ExecutionContext.SuppressFlow())
                {
                    Task task = handler();
                    task.ContinueWith(t => pump.queue.CompleteAdding(), TaskScheduler.Default);
                    foreach (var work in pump.queue.GetConsumingEnumerable()) work.Key(work.Value);
                    task.GetAwaiter().GetResult();
                }
            }
            finally
            {
                SetSynchronizationContext(previous);
            }
        }
    }
}
