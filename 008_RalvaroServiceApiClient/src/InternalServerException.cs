using Ralvaro.Service.Api.Model;
using Newtonsoft.Json;
using System;

namespace Ralvaro.Service.Api.Client
{
  /// <summary>
  /// The exception that is thrown when server occurs an error.
  /// </summary>
  public class InternalServerException : Exception
  {
    /// <summary>
    /// Json.NET binds the server's error body to this constructor by matching property names to the
    /// parameter names.
    /// </summary>
    [JsonConstructor]
    public InternalServerException(string exceptionMessage, string exceptionType, string stackTrace) : base(exceptionMessage)
    {
      StackTrace = stackTrace;
      // Type.GetType returns null when the named type cannot be resolved in the loaded assemblies.
      Type = Type.GetType(exceptionType);
    }

    public override string StackTrace { get; }

    public Type Type { get; }
  }
}
