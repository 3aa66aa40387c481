/*
 * Composite format strings whose {0} placeholder takes a file name or parsing error detail.
 */
namespace brateRo.Common.Sharp.Resources
{
  /// <summary>
  /// Message strings.
  /// </summary>
  public class InformationMessages
  {
    public const string CannotOpenFile = "Cannot open the file '{0}'.";
    public const string ConfigParsingError = "An error occurred while parsing configuration data: '{0}'.";
  }
}
