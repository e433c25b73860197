/*
 * Contract for entities exposing a bindable list of parcels.
 */
using System.ComponentModel;

namespace Ralvaro.Platform.Database
{
    public interface IParcel
    {
        BindingList<Parcel> ParcelCollection { get; set; }
    }
}
