/*
 * Controllers that show a dialog, optionally taking a model and returning a typed result.
 */
namespace WinFormToolkit
{
    public interface IFormController
    {
        void ShowDialog();
    }

    public interface IFormController<TResult, TModel>
    {
        TResult ShowDialog(TModel model);
    }

    public interface IFormController<TResult>
    {
        TResult ShowDialog();
    }
}
