// Stand-in for WCF RIA Services' client framework: the entity on the one side of an association.
namespace System.ServiceModel.DomainServices.Client
{
    public sealed class EntityRef<TEntity> where TEntity : Entity
    {
        public EntityRef(Entity parent, string memberName, Func<TEntity, bool> filter)
        {
        }

        public TEntity Entity { get; set; }
    }
}
