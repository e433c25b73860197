/*
 * Wraps a plain delegate as a Task.Task so TaskRunner can hand it to its task performer. Run
 * selects the MARQUEE progress style, because the delegate takes no progress parameter, and then
 * invokes the delegate. The generic form stores the delegate's return value in the public Result
 * field, to be read after Run.
 */
using System;
using Task;

namespace WinFormToolkit
{
    internal class FakeTask : Task.Task
    {
        private readonly Action _action;
        private readonly string _name;

        public override string Name => _name;

        public FakeTask(string name, Action action)
        {
            _name = name;
            _action = action;
        }

        public override void Run()
        {
            ChangeProgressStyle(ProgressStyle.MARQUEE);
            _action();
        }
    }

    internal class FakeTask<TResult> : Task.Task
    {
        public TResult Result;
        private readonly Func<TResult> _func;
        private readonly string _name;

        public override string Name => _name;

        public FakeTask(string name, Func<TResult> func)
        {
            _name = name;
            _func = func;
        }

        public override void Run()
        {
            ChangeProgressStyle(ProgressStyle.MARQUEE);
            Result = _func();
        }
    }
}
