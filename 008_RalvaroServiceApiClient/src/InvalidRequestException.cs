using Ralvaro.Service.Api.Model;
using Newtonsoft.Json;
using System;

namespace Ralvaro.Service.Api.Client
{
  /// <summary>
  /// The exception that is thrown when the argument does not meet the parameter's criteria.
  /// </summary>
  public class InvalidRequestException : Exception
  {
    /// <summary>
    /// The 400 response body is bound to this constructor through its "message" property.
    /// </summary>
    [JsonConstructor]
    public InvalidRequestException(string message) : base(message)
    {
    }
  }
}
