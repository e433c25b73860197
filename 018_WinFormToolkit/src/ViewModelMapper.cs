/*
 * Two-way lookup between model objects and their view models, kept in one dictionary keyed by
 * model.
 */
using System.Collections.Generic;
using System.Linq;

namespace WinFormToolkit
{
    public class ViewModelMapper<TModel, TViewModel> where TModel : class where TViewModel : class
    {
        private readonly IDictionary<TModel, TViewModel> Mapping;

        public ViewModelMapper()
        {
            Mapping = new Dictionary<TModel, TViewModel>();
        }

        /// <summary>
        /// Compares values by reference, because TViewModel is only constrained to class. Returns
        /// null when nothing matches. Single throws if two models share the same view model
        /// instance.
        /// </summary>
        public TModel GetModel(TViewModel ViewModel)
        {
            if (Mapping.Any(x => x.Value == ViewModel))
            {
                return Mapping.Single(x => x.Value == ViewModel).Key;
            }
            else
            {
                return default(TModel);
            }
        }

        /// <summary>
        /// Throws KeyNotFoundException for a model that has no mapping, so check HasViewModel
        /// first.
        /// </summary>
        public TViewModel GetViewModel(TModel Model)
        {
            return Mapping[Model];
        }

        public bool HasViewModel(TModel Model)
        {
            return Mapping.ContainsKey(Model);
        }

        public void Clear()
        {
            Mapping.Clear();
        }

        public void SetViewModel(TModel Model, TViewModel ViewModel)
        {
            Mapping[Model] = ViewModel;
        }
    }
}
