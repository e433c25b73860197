namespace Ralvaro.Service.Api.Model
{
  /// <summary>
  /// A customer record of the service.
  /// </summary>
  public class Customer
  {
  }
}
