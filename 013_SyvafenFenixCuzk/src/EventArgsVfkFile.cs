/*
 * Event data carrying a file name and a two-dimensional string array, both freely settable.
 */
using System;
using System.ServiceModel;



namespace Syvafen.Fenix.Cuzk
		{
        public class EventArgsVfkFile : EventArgs
        {
            public string[,] DataBlockNumbers { get; set; }
            public string FileName { get; set; }

        }
	}
