/*
 * Event data carrying an element index and a message string; both are fixed at construction and
 * read through EleInd and msgs.
 */
using System;

namespace IFCImport
{
	
	public class TranslationEventArgs : EventArgs
	{
		readonly int eleind;
		readonly string tradmsg="";

  		public TranslationEventArgs(int ind, string descri)
  		{
  			eleind = ind;
  			tradmsg = descri;
  		}
  		
  		public int EleInd
  		{
  			get { return eleind; }
  		}
  		
  		public string msgs
  		{
  			get { return tradmsg; }
  		}
	}
}
