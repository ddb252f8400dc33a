using Lanroria.RE.TextStream;
using System;
using System.Collections.Generic;
using System.Linq;

namespace SolveVel.Base.Dictionary
{
    /// <summary>
    /// Caches dictionaries from the repository and keeps the cache in step with adds and removes.
    /// </summary>
    public class DictionaryManager : IDisposable
    {
        private TextStreamRepository<LanroriaDictionary> _repository;
        private List<LanroriaDictionary> _dictionaries;

        /// <summary>
        /// Allows you to manage Lanroria dictionaries.
        /// </summary>
        /// <param name="repository">A repository object to use when performing CRUD operations against the database.</param>
        public DictionaryManager(TextStreamRepository<LanroriaDictionary> repository)
        {
            if (repository == null)
            {
                throw new ArgumentNullException("repository");
            }
            else
            {
                this._repository = repository;
            }
        }

        /// <summary>
        /// Returns the manager dictionaries.  This list is cached.
        /// To refresh the cached list, <seealso cref="RefreshDictionariesFromDatabase"/>.
        /// </summary>
        public IEnumerable<LanroriaDictionary> Dictionaries
        {
            get
            {
                // First read loads from the repository; the empty list here is replaced by the
                // refresh.
                if (this._dictionaries == null)
                {
                    this._dictionaries = new List<LanroriaDictionary>();
                    this.RefreshDictionariesFromDatabase();
                }
                return this._dictionaries;
            }
        }

        /// <summary>
        /// Add a new dictionary.
        /// </summary>
        /// <param name="dictionary">An lanroria dictionary.</param>
        public void AddNewDictionary(LanroriaDictionary dictionary)
        {
            // check if the dictionary name already exists
            if (this.DictionaryExists(dictionary.Name))
            {
                throw new Exception("The dictionary name specified already exists");
            }

            // check if the dictionary ID already exists
            if (this.DictionaryExists(dictionary.ID))
            {
                throw new Exception("The dictionary id specified already exists");
            }

            try
            {
                // The repository write comes first so the cache only gains an entry that was
                // stored.
                _repository.AddEntity(dictionary);

                //if success, add new dictionary to cache
                this._dictionaries.Add(dictionary);
            }
            catch (Exception ex)
            {
                // The original exception becomes message text only.
                throw new Exception("Unable add the new Dictionary: " + ex.Message);
            }
        }

        /// <summary>
        ///     Update an existing lanroria dictionary.
        /// </summary>
        /// <param name="dictionary">An lanroria dictionary.</param>
        public void UpdateDictionary(LanroriaDictionary dictionary)
        {
            //check if the dictionary exists
            if (this.DictionaryExists(dictionary.ID))
            {
                try
                {
                    //ensure dictionary name will be unique.
                    if (this._dictionaries.Exists(d => d.ID != dictionary.ID && d.Name.ToUpper() == dictionary.Name.ToUpper()))
                    {
                        throw new Exception("The dictionary name already exists for another dictionary.");
                    }
                    else
                    {
                        _repository.SaveEntity(dictionary);

                        // The cache holds the saved instance, so later name checks read its name.
                        this._dictionaries[this._dictionaries.FindIndex(d => d.ID == dictionary.ID)] = dictionary;
                    }
                }
                catch (Exception ex)
                {
                    throw new Exception("Unable update the Dictionary: " + ex.Message);
                }
            }
            else
            {
                throw new Exception("The dictionary specified for update could not be found.");
            }
        }

        /// <summary>
        ///     Remove the specified dictionary from the database.
        /// </summary>
        /// <param name="dictionary">An lanroria dictionary.</param>
        public void RemoveDictionary(LanroriaDictionary dictionary)
        {
            if (this.DictionaryExists(dictionary.ID))
            {
                // Deletes the cached instance with the same ID, not the passed object, then
                // removes it from the cache.
                LanroriaDictionary d = this._dictionaries.Find(m => m.ID == dictionary.ID);
                this._repository.DeleteEntity(d);
                this._dictionaries.Remove(d);
            }
            else
            {
                throw new Exception("The dictionary specified for removal could not be found.");
            }
        }

        /// <summary>
        ///     Check if a dictionary exists based on the Name.
        /// </summary>
        /// <param name="name">The name of the dictionary.</param>
        /// <returns></returns>
        public bool DictionaryExists(string name)
        {
            // Throws if name or any cached name is null.
            return this.Dictionaries.ToList().Exists(d => d.Name.ToUpper() == name.ToUpper());
        }

        /// <summary>
        ///     Check if a dictionary exists based on the ID.
        /// </summary>
        /// <param name="id">The unique Guid of the dictionary</param>
        /// <returns></returns>
        public bool DictionaryExists(Guid id)
        {
            return this.Dictionaries.ToList().Exists(d => d.ID == id);
        }

        /// <summary>
        /// Forces a refresh on the manager's cached dictionaries.
        /// </summary>
        public void RefreshDictionariesFromDatabase()
        {
            if (this._dictionaries != null)
            {
                this._dictionaries.Clear();
            }

            // Replaces the list rather than refilling it, so lists returned earlier were emptied
            // by the Clear above.
            this._dictionaries = this._repository.FindAll().ToList();
        }

        /// <summary>
        /// After Dispose the next read of Dictionaries reloads from the repository.
        /// </summary>
        public void Dispose()
        {
            if (this._dictionaries != null)
            {
                this._dictionaries.Clear();
                this._dictionaries = null;
            }
        }
    }
}
