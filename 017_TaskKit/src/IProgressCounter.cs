/*
 * Contract for a percentage counter that reports progress and messages and can create nested
 * sub-counters.
 */
using System;
namespace TaskKit
{
    public interface IProgressCounter
    {
        event EventHandler<int> ProgressChanged;
        event EventHandler<string> MessageChanged;

        void Init(int count);
        void Next();
        ProgressCounter CreateSubCounter();
    }
}
