// Stands in for the Loggify event service (016 Logger posts {Application, Session, Type, Level, Value} as JSON
// to "event" under Logger.Url): POST event -> 204, each body appended as one line to events.jsonl.
using System.IO;

namespace Ralvaro.StandIns
{
    static class EventSink
    {
        public static void Register() =>
            Program.Route("POST", "event", (request, match) =>
            {
                File.AppendAllText(Path.Combine(Program.DataFolder, "events.jsonl"), Program.ReadBody(request).Replace("\n", " ") + "\n");
                return Reply.Empty(204);
            });
    }
}
