/*
 * Component that receives its view model through SetViewModel.
 */
namespace WinFormToolkit
{
    public interface IComponent<TViewModel>
    {
        void SetViewModel(TViewModel viewModel);
    }
}
