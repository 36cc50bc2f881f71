namespace BookShelf.Domain.Web.Models
{
    using System.ComponentModel;
    using System.ComponentModel.DataAnnotations;
    using System.Runtime.Serialization;
    using System.ServiceModel.DomainServices.Client;
    using System.Xml.Serialization;


    /// <summary>
    /// The 'Category' entity class.
    /// </summary>
    [DataContract(Namespace="http://schemas.datacontract.org/2004/07/BookShelf.Domain.Web.Models")]
    public sealed partial class Category : Entity
    {
        
        private EntityCollection<Book> _books;
        
        private int _categoryID;
        
        private string _categoryName;
        
        #region Extensibility Method Definitions
        
        /// <summary>
        /// This method is invoked from the constructor once initialization is complete.
        /// </summary>
        partial void OnCreated();
        
        /// <summary>
        /// This method is invoked before the value of the CategoryID property changes.
        /// </summary>
        partial void OnCategoryIDChanging(int value);
        
        /// <summary>
        /// This method is invoked after the value of the CategoryID property has changed.
        /// </summary>
        partial void OnCategoryIDChanged();
        
        /// <summary>
        /// This method is invoked before the value of the CategoryName property changes.
        /// </summary>
        partial void OnCategoryNameChanging(string value);
        
        /// <summary>
        /// This method is invoked after the value of the CategoryName property has changed.
        /// </summary>
        partial void OnCategoryNameChanged();
        #endregion
        
        /// <summary>
        /// Initializes a new instance of the <see cref="Category"/> class.
        /// </summary>
        public Category()
        {
            this.OnCreated();
        }
        
        /// <summary>
        /// Gets the 'Books' navigation property.
        /// </summary>
        [Association("Category_Book", "CategoryID", "CategoryID")]
        [XmlIgnore()]
        public EntityCollection<Book> Books
        {
            get
            {
                if ((this._books == null))
                {
                    this._books = new EntityCollection<Book>(this, "Books", this.FilterBooks, this.AttachBooks, this.DetachBooks);
                }
                return this._books;
            }
        }
        
        /// <summary>
        /// Gets or sets the 'CategoryID' value.
        /// </summary>
        [DataMember()]
        [Editable(false, AllowInitialValue=true)]
        [Key()]
        [RoundtripOriginal()]
        public int CategoryID
        {
            get
            {
                return this._categoryID;
            }
            set
            {
                if ((this._categoryID != value))
                {
                    this.OnCategoryIDChanging(value);
                    this.ValidateProperty("CategoryID", value);
                    this._categoryID = value;
                    this.RaisePropertyChanged("CategoryID");
                    this.OnCategoryIDChanged();
                }
            }
        }
        
        /// <summary>
        /// Gets or sets the 'CategoryName' value.
        /// </summary>
        [DataMember()]
        [Required()]
        [StringLength(50)]
        public string CategoryName
        {
            get
            {
                return this._categoryName;
            }
            set
            {
                if ((this._categoryName != value))
                {
                    this.OnCategoryNameChanging(value);
                    this.RaiseDataMemberChanging("CategoryName");
                    this.ValidateProperty("CategoryName", value);
                    this._categoryName = value;
                    this.RaiseDataMemberChanged("CategoryName");
                    this.OnCategoryNameChanged();
                }
            }
        }
        
        /// <summary>
        /// Attaches the specified 'Book' entity to this entity.
        /// </summary>
        /// <param name="entity">The 'Book' instance to attach to this 'Category'.</param>
        private void AttachBooks(Book entity)
        {
            entity.Category = this;
        }
        
        /// <summary>
        /// Detaches the specified 'Book' entity from this entity.
        /// </summary>
        /// <param name="entity">The 'Book' instance to detach from this 'Category'.</param>
        private void DetachBooks(Book entity)
        {
            entity.Category = null;
        }
        
        /// <summary>
        /// Determines whether the specified 'Book' entity should be associated with this entity.
        /// </summary>
        /// <param name="entity">The 'Book' instance to evaluate.</param>
        /// <returns>
        /// True, if the specified 'Book' entity is associated with this entity; False, otherwise.
        /// </returns>
        private bool FilterBooks(Book entity)
        {
            return (entity.CategoryID == this.CategoryID);
        }
        
        /// <summary>
        /// Returns the value of the key for this entity.
        /// </summary>
        /// <returns>
        /// The value of the 'CategoryID' property.
        /// </returns>
        public override object GetIdentity()
        {
            return this._categoryID;
        }
    }
}
