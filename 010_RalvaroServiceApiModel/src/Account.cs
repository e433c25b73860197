namespace Ralvaro.Service.Api.Model
{
  /// <summary>
  /// The database connection of a customer's platform.
  /// </summary>
  public class Account
  {
    public string Host { get; set; }

    public string Database { get; set; }

    public string User { get; set; }

    public string Password { get; set; }
  }
}
