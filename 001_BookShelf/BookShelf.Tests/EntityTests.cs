/*
 * Checks the entity classes only through their public members. The checks cover validation on set,
 * keeping a reference and the parent's EntityCollection in step, the order of PropertyChanged
 * names, GetIdentity and ImageSource, and DataContractSerializer round trips. The association test
 * passes lambdas for each parent and child pair into one generic helper, KeptInStep, so all five
 * links get the same checks. Each test builds its own entities, so no state is shared between
 * tests.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.IO;
using System.Runtime.Serialization;
using System.ServiceModel.DomainServices.Client;
using BookShelf.Domain.Web.Models;

public class EntityTests
{
    [Fact]
    public void InvalidValuesAreRefusedAndTheOldOnesStay()
    {
        var member = new Member { MemberAlias = "ann" };
        // The set must throw and leave the earlier value in place; the test does not pin which
        // rule refuses the longer alias.
        Assert.Throws<ValidationException>(() => member.MemberAlias = "annabelle");
        Assert.Equal("ann", member.MemberAlias);

        var book = new Book { Title = "Dune" };
        // An empty title is refused too, and the next set shows that a valid value is still
        // accepted after a refusal.
        Assert.Throws<ValidationException>(() => book.Title = "");
        Assert.Equal("Dune", book.Title);
        book.Title = "Emma";
        Assert.Equal("Emma", book.Title);
    }

    // Checks one association both ways: setting the reference, adding to and removing from the
    // parent's collection, and setting the reference to null.
    private static void KeptInStep<TParent, TChild>(TParent parent, int parentKey, Func<TChild> newChild,
        Func<TParent, EntityCollection<TChild>> children, Func<TChild, TParent> reference, Action<TChild, TParent> setReference, Func<TChild, int> foreignKey)
        where TParent : Entity where TChild : Entity
    {
        // Setting the reference from the child side must copy the parent's key into the foreign
        // key and list the child in the parent's collection exactly once.
        var set = newChild();
        setReference(set, parent);
        Assert.Equal(parentKey, foreignKey(set));
        Assert.Equal(new[] { set }, children(parent));

        // Adding from the collection side must set the child's reference and foreign key, giving a
        // count of two.
        var added = newChild();
        children(parent).Add(added);
        Assert.Same(parent, reference(added));
        Assert.Equal(parentKey, foreignKey(added));
        Assert.Equal(2, children(parent).Count);

        // Removing through the collection must clear the reference and reset the foreign key to 0,
        // the int default.
        children(parent).Remove(set);
        Assert.Null(reference(set));
        Assert.Equal(0, foreignKey(set));

        // Setting the reference to null from the child side must take the child out of the
        // parent's collection as well, leaving it empty.
        setReference(added, null);
        Assert.Empty(children(parent));
        Assert.Equal(0, foreignKey(added));
    }

    [Fact]
    public void RelationsAreKeptInStepBothWays()
    {
        // The second argument repeats the key given to the parent, for example 3 for CategoryID =
        // 3, so the foreign key checks compare against a known number.
        KeptInStep(new Category { CategoryID = 3 }, 3, () => new Book(), c => c.Books, b => b.Category, (b, c) => b.Category = c, b => b.CategoryID);
        KeptInStep(new Member { MemberID = 4 }, 4, () => new Book(), m => m.Books, b => b.Member, (b, m) => b.Member = m, b => b.MemberID);
        KeptInStep(new Book { BookID = 5 }, 5, () => new Checkout(), b => b.Checkouts, c => c.Book, (c, b) => c.Book = b, c => c.BookID);
        KeptInStep(new Member { MemberID = 6 }, 6, () => new Checkout(), m => m.Checkouts, c => c.Member, (c, m) => c.Member = m, c => c.MemberID);
        KeptInStep(new Book { BookID = 7 }, 7, () => new BookOfDay(), b => b.BookOfDays, d => d.Book, (d, b) => d.Book = b, d => d.BookID);
    }

    [Fact]
    public void AReferenceMovedToAnotherParentLeavesTheFirst()
    {
        var first = new Category { CategoryID = 1 };
        var second = new Category { CategoryID = 2 };
        // The book starts under first, and adding it to second's collection must move it: first's
        // list empties and CategoryID becomes 2.
        var book = new Book { Category = first };
        second.Books.Add(book);
        Assert.Empty(first.Books);
        Assert.Same(second, book.Category);
        Assert.Equal(2, book.CategoryID);
    }

    [Fact]
    public void EachChangeRaisesPropertyChangedWithItsName()
    {
        var book = new Book();
        var changed = new List<string>();
        book.PropertyChanged += (sender, e) => changed.Add(e.PropertyName);
        book.BookID = 1;
        book.Title = "Dune";
        book.Category = new Category { CategoryID = 2 };
        // A foreign key change is expected to be reported before its navigation property.
        Assert.Equal(new[] { "BookID", "Title", "CategoryID", "Category" }, changed);
    }

    [Fact]
    public void GetIdentityGivesTheKey()
    {
        var day = new DateTime(2026, 12, 15);
        Assert.Equal(1, new Book { BookID = 1 }.GetIdentity());
        Assert.Equal(2, new Category { CategoryID = 2 }.GetIdentity());
        Assert.Equal(3, new Checkout { CheckoutID = 3 }.GetIdentity());
        Assert.Equal(4, new Member { MemberID = 4 }.GetIdentity());
        // BookOfDay is keyed by its Day value rather than by an int id.
        Assert.Equal(day, new BookOfDay { Day = day }.GetIdentity());

        // With only ASIN set, ImageSource is derived from it as a .jpg path under /Assets/Images,
        // and an explicit set overrides the derived path.
        var book = new Book { ASIN = "0441172717" };
        Assert.Equal("/Assets/Images/0441172717.jpg", book.ImageSource);
        book.ImageSource = "/covers/dune.png";
        Assert.Equal("/covers/dune.png", book.ImageSource);
    }

    /// <summary>
    /// Serializes to memory and reads the result back; Position is reset to 0 because WriteObject
    /// leaves the stream at its end.
    /// </summary>
    private static T RoundTrip<T>(T entity)
    {
        var serializer = new DataContractSerializer(typeof(T));
        using var stream = new MemoryStream();
        serializer.WriteObject(stream, entity);
        stream.Position = 0;
        return (T)serializer.ReadObject(stream);
    }

    [Fact]
    public void EntitiesGoOverTheWireAsDataContracts()
    {
        // Comparing tuples lets one assertion cover every serialized member.
        var book = RoundTrip(new Book { BookID = 1, ASIN = "0441172717", Title = "Dune", Author = "Frank Herbert", Description = "Desert planet", CategoryID = 2, MemberID = 3, PublishDate = new DateTime(1965, 8, 1) });
        Assert.Equal((1, "0441172717", "Dune", "Frank Herbert", "Desert planet", 2, 3, new DateTime(1965, 8, 1)),
            (book.BookID, book.ASIN, book.Title, book.Author, book.Description, book.CategoryID, book.MemberID, book.PublishDate));

        var member = RoundTrip(new Member { MemberID = 4, MemberAlias = "ann", MemberName = "Ann Lee", MemberOffice = "B2", Password = "secret", JoinDate = new DateTime(2020, 1, 2) });
        Assert.Equal((4, "ann", "Ann Lee", "B2", "secret", new DateTime(2020, 1, 2)),
            (member.MemberID, member.MemberAlias, member.MemberName, member.MemberOffice, member.Password, member.JoinDate));
    }
}
