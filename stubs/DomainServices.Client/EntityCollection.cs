// Stand-in for WCF RIA Services' client framework: the entities on the many side of an
// association. Add and Remove hand the entity to attach and detach, which set its reference back
// to the parent; as those setters call Add and Remove in turn, an entity is listed once at most.
namespace System.ServiceModel.DomainServices.Client
{
    using System.Collections;
    using System.Collections.Generic;

    public sealed class EntityCollection<TEntity> : IEnumerable<TEntity> where TEntity : Entity
    {
        private readonly List<TEntity> entities = new List<TEntity>();

        private readonly Action<TEntity> attach;

        private readonly Action<TEntity> detach;

        public EntityCollection(Entity parent, string memberName, Func<TEntity, bool> filter, Action<TEntity> attach, Action<TEntity> detach)
        {
            this.attach = attach;
            this.detach = detach;
        }

        public int Count
        {
            get { return this.entities.Count; }
        }

        public void Add(TEntity entity)
        {
            if (!this.entities.Contains(entity))
            {
                this.entities.Add(entity);
                this.attach(entity);
            }
        }

        public void Remove(TEntity entity)
        {
            if (this.entities.Remove(entity))
            {
                this.detach(entity);
            }
        }

        public IEnumerator<TEntity> GetEnumerator()
        {
            return this.entities.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return this.GetEnumerator();
        }
    }
}
