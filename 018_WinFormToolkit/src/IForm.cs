/*
 * Disposable forms shown modally, either with a view model passed in or without one.
 */
using System;
using System.Windows.Forms;

namespace WinFormToolkit
{
    public interface IForm<TViewModel> : IDisposable
    {
        DialogResult ShowDialog(TViewModel viewModel);
    }

    public interface IForm : IDisposable
    {
        DialogResult ShowDialog();
    }
}
