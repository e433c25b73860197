/*
 * Collects log events from any thread in a queue and posts each one as JSON to the relative path
 * "event" on a background loop that the static constructor starts. Each logging call enqueues an
 * entry and sets the enqueued signal. The loop posts entries one at a time, sets drained once the
 * queue is empty, and then sleeps until enqueued is set again. Flush and FlushAsync wait on
 * drained until the queue is empty.
 */
using System;
using System.Collections.Concurrent;
using System.Net.Http;
using System.Net.Http.Formatting;
using System.Threading;
using System.Threading.Tasks;

namespace Loggify
{
    public static class Logger
    {
        /// <summary>
        /// Shared by every post; the Url setter writes its BaseAddress.
        /// </summary>
        private static readonly HttpClient client;
        private static readonly ConcurrentQueue<LoggifyEvent> queue;
        private static readonly ManualResetEventSlim enqueued;
        private static readonly ManualResetEventSlim drained;

        public static Uri Url { set => client.BaseAddress = value; }
        public static string Application { get; set; }
        public static Guid? Session { get; set; }

        static Logger()
        {
            client = new HttpClient();
            queue = new ConcurrentQueue<LoggifyEvent>();
            enqueued = new ManualResetEventSlim();
            drained = new ManualResetEventSlim();

            // Default base address, which Url can replace; the relative "event" path resolves
            // against it.
            Url = new Uri("http://log.example/");

            Task.Factory.StartNew(async () =>
            {
                while (true)
                {
                    // Resetting both events before draining means an enqueue after this point sets
                    // enqueued again, so Wait below returns at once and that entry is picked up
                    // on the next pass.
                    enqueued.Reset();
                    drained.Reset();

                    // The entry is peeked and only dequeued after its post, so IsEmpty stays false
                    // while the last entry is in flight and Flush keeps waiting until it is sent.
                    while (queue.TryPeek(out LoggifyEvent e))
                    {
                        try
                        {
                            // Application and Session are read when the entry is posted, not when
                            // it is logged, so a later change also applies to entries still
                            // queued.
                            await client.PostAsync("event", new { Application, Session, e.Type, e.Level, e.Value }, new JsonMediaTypeFormatter());
                        }
                        catch (Exception) { /*ignore*/ }
                        queue.TryDequeue(out _);
                    }

                    drained.Set();
                    // Waits on a pool thread: under Mono the thread that resumes after the post is a
                    // foreground one, and blocking it keeps the program from ending.
                    await Task.Run(() => enqueued.Wait());
                }
            });
        }

        public static void LogEvent(string type, EventLevel level)
        {
            queue.Enqueue(new LoggifyEvent(type, level));
            enqueued.Set();
        }

        public static void LogEvent(string type, EventLevel level, object value)
        {
            queue.Enqueue(new LoggifyEvent(type, level, value));
            enqueued.Set();
        }

        public static void LogException(Exception exception)
        {
            queue.Enqueue(new LoggifyEvent("Exception", EventLevel.Error, SerializeException(exception)));
            enqueued.Set();
        }

        public static void Flush()
        {
            // An empty queue returns at once without waiting on drained.
            while (!queue.IsEmpty)
                drained.Wait();
        }

        public static async Task FlushAsync()
        {
            // Waiting on a pool thread keeps the caller's thread free while the queue drains.
            while (!queue.IsEmpty)
                await Task.Run(() => drained.Wait());
        }

        /// <summary>
        /// Builds nested anonymous objects through recursion, so an exception with one inner
        /// exception gives two levels, and the innermost InnerException is null.
        /// </summary>
        private static object SerializeException(Exception exception) => new
        {
            Type = exception.GetType().FullName,
            exception.Message,
            exception.StackTrace,
            InnerException = exception.InnerException != null ? SerializeException(exception.InnerException) : null
        };
    }

    internal class LoggifyEvent
    {
        public string Type { get; }
        public EventLevel Level { get; }
        public object Value { get; }

        /// <summary>
        /// Value is left null with this constructor.
        /// </summary>
        public LoggifyEvent(string type, EventLevel level)
        {
            Type = type;
            Level = level;
        }

        public LoggifyEvent(string type, EventLevel level, object value)
        {
            Type = type;
            Level = level;
            Value = value;
        }
    }

    public enum EventLevel { Information, Warning, Error }
}
