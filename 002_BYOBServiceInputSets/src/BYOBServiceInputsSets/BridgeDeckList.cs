using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;
using System.Windows.Forms;
using BYOBServiceInputSets;

namespace BYOBServiceInputsSets
{
    /// <summary>
    /// The class which is responsible for managing each deck object for the design walk through
    /// </summary>
    public class BridgeDeckList
    {
        /// <summary>
        /// The list of bridge decks
        /// </summary>
        public List<BridgeDeck> DeckList = new List<BridgeDeck>();
        
        public ProjectDescription descript = new ProjectDescription();
        public Units unitSystem = new Units();

        /// <summary>
        /// default, no parameter constructor for the decklist class
        /// </summary>
        public BridgeDeckList()
        {
        }

        /// <summary>
        /// decklist constructor using defined parameters
        /// </summary>
        /// <param name="decklist"></param>
        /// <param name="description"></param>
        public BridgeDeckList(List<BridgeDeck> decklist, ProjectDescription description, Units unit)
        {
            foreach (BridgeDeck initial in decklist)
            {
                // Each deck is copied here and copied again inside addDeck, so the list never
                // holds the caller's deck objects.
                BridgeDeck add = new BridgeDeck(initial);
                addDeck(add);

            }

            descript.assign_ProjectDescript(description);
            unitSystem.assign_Units(unit);
        }

        /// <summary>
        /// Bridge deck list constructor using the class itself for creation and copying or undoing purposes
        /// </summary>
        /// <param name="decklist"></param>
        public BridgeDeckList(BridgeDeckList decklist)
        {
            foreach (BridgeDeck initial in decklist.DeckList)
            {
                BridgeDeck add = new BridgeDeck(initial);
                addDeck(add);

            }

            descript.assign_ProjectDescript(decklist.descript);
            unitSystem.assign_Units(decklist.unitSystem);
        }

        /// <summary>
        /// Method to add a bridge deck to the deck list
        /// </summary>
        /// <param name="deck"></param>
        public void addDeck(BridgeDeck deck)
        {
            // The list holds its own copy, so changing the passed deck afterwards does not change
            // the stored one.
            BridgeDeck Deck = new BridgeDeck(deck);
            DeckList.Add(Deck);
        }

        /// <summary>
        /// Method to remove a bridge deck from the deck list
        /// </summary>
        /// <param name="decktoremove"></param>
        public void removeDeck(int decktoremove)
        {
            // Throws ArgumentOutOfRangeException if the index is negative or not below the list
            // count.
            DeckList.RemoveAt(decktoremove);
            DeckList.TrimExcess();
        }

        /// <summary>
        /// Method to add the project description to the bridgedeck list to be included in each bridge deck
        /// </summary>
        /// <param name="description"></param>
        public void assign_description(ProjectDescription description)
        {
            descript.assign_ProjectDescript(description);
        }
    }
}
