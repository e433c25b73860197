/*
 * Disposable command that runs with a single typed parameter.
 */
using System;

namespace WinFormToolkit
{
    public interface ICommandHandler<TParameter> : IDisposable
    {
        void Execute(TParameter parameter);
    }
}
