namespace Ralvaro.Service.Api.Model
{
  /// <summary>
  /// The request to register a new account; its properties are what is sent as JSON.
  /// </summary>
  public class AccountRegisterRequest
  {
    public AccountRegisterRequest(string customerName, string email, string password, string phoneNumber)
    {
      CustomerName = customerName;
      Email = email;
      Password = password;
      PhoneNumber = phoneNumber;
    }

    public string CustomerName { get; }

    public string Email { get; }

    public string Password { get; }

    public string PhoneNumber { get; }
  }
}
