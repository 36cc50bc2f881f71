// Stand-in for WCF RIA Services' client framework: marks a member whose original value goes back
// to the server with an update.
namespace System.ServiceModel.DomainServices.Client
{
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field | AttributeTargets.Class)]
    public sealed class RoundtripOriginalAttribute : Attribute
    {
    }
}
