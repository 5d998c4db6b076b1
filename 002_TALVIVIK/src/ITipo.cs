/*
 * Contract for record types that can compare themselves with another ITipo and write themselves to
 * a stream.
 */
using System.IO;
using MyUtils;

namespace TALVIVIK
{
 public interface ITipo
 {
  bool Uguale(ITipo obj2);
  void Scrivi(StreamWriter sr);
 }
}
