using System.Collections.Generic;
using System.IO;

namespace BrainStormer
{
    /// <summary>
    /// A class for managing a limited number of undo states of a 
    /// ConceptMap model using MemoryStreams.
    /// </summary>
    public class ConceptMapUndo
    {
        /// <summary>
        /// Oldest state at index 0, newest at the end; the count never passes _MaxUndoStates.
        /// </summary>
        List<MemoryStream> msList;
        int _MaxUndoStates;

        /// <summary>
        /// A class for managing undo of a ConceptMap using MemoryStreams.
        /// This class is simply a helper and deliberately has very little functionality
        /// beyond Deserializing and Serializing Maps.
        /// </summary>
        public ConceptMapUndo():this(10)
        {}

        public ConceptMapUndo(int maxUndoStates)
        {
            _MaxUndoStates = maxUndoStates;
            msList =  new List<MemoryStream>(maxUndoStates);
            ClearUndo();
        }

        public int UndoLimit
        {
            get
            {
                return _MaxUndoStates;
            }
            set
            {
                _MaxUndoStates = value;
                // Lowering the limit drops the oldest states first. Unlike SaveStateForUndo, these
                // streams are not closed here.
                while (msList.Count > _MaxUndoStates)
                    msList.RemoveAt(0);
            }
        }

        public int UndoCount
        {
            get
            {
                return msList.Count;
            }
        }

        public void ClearUndo()
        {
            for (int i = 0; i < msList.Count; ++i)
                msList[i].Close();
            msList.Clear();
        }
        /// <summary>
        /// Save the state of the model to allow undo.
        /// </summary>
        /// <param name="cm"></param>
        public void SaveStateForUndo(ConceptMap cm)
        {
            // A limit of zero turns undo off and nothing is kept.
            if (_MaxUndoStates == 0)
                return;
            // When full, the oldest state is discarded to make room.
            if (msList.Count == _MaxUndoStates)
            {
                msList[0].Close();
                msList.RemoveAt(0);
            }
            MemoryStream ms = new MemoryStream(4096);
           System.Runtime.Serialization.IFormatter formatter = new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();
           
            // The whole map graph is copied, so every reachable type must be serialisable; fields
            // marked NonSerialized come back as their defaults.
            formatter.Serialize(ms, cm);
            msList.Add(ms);
        }

        /// <summary>
        /// Drops the newest saved state without restoring it.
        /// </summary>
        public void RemoveStateForUndo()
        {
            if (msList.Count > 0)
            {
                MemoryStream ms = msList[msList.Count - 1];
                ms.Close();
                msList.RemoveAt(msList.Count - 1);
            }
        }

        /// <summary>
        /// Undo changes to the concept map.
        /// </summary>
        public ConceptMap Undo()
        {
            // Callers must check UndoCount first; an empty history throws.
            if (msList.Count == 0)
                throw new System.IO.IOException("There is nothing to Undo");

            System.Runtime.Serialization.IFormatter formatter = new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();
            MemoryStream ms = msList[msList.Count-1];
            ms.Seek(0, SeekOrigin.Begin);
            try
            {
                // Returns a new map object; the state is used once and removed, even if
                // deserialising fails.
                return (ConceptMap)formatter.Deserialize(ms);
            }
            finally
            {
                ms.Close();
                msList.RemoveAt(msList.Count-1);
            }
        }
    }
}
