/*
 * Disposable handlers run through Execute, either with a typed result or without one.
 */
using System;

namespace WinFormToolkit
{
    public interface IHandler : IDisposable
    {
        void Execute();
    }

    public interface IHandler<TResult> : IDisposable
    {
        TResult Execute();
    }
}
