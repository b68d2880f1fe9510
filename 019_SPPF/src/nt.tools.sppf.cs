using System;
using System.Windows.Forms;
using System.IO;
namespace SPPF {
	public class SPPF {
		public void Apply(String origFile, String sppfFile, ProgressBar pb) {
			// Reads come from a temporary copy, because origFile itself is recreated empty just
			// below and becomes the output.
			File.Copy(origFile, origFile + ".sppf.tmp", true);
			FileStream orig = new FileStream(origFile + ".sppf.tmp", FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite);
			FileStream taltano = new FileStream(sppfFile, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite);
			FileStream final = new FileStream(origFile, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite);
			BinaryReader obr = new BinaryReader(orig);
			BinaryReader pbr = new BinaryReader(taltano);
			BinaryWriter pbw = new BinaryWriter(final);
			pb.Value = 0;
			int tstart = 0, tend;
			// Section bounds come from the executable's header: [0,tend), [tend,dstart),
			// [dstart,cstart) and [cstart,EOF). Create must use the same four ranges in the same
			// order.
			orig.Seek(0x160, SeekOrigin.Begin);
			tend = obr.ReadInt32();
			orig.Seek(0x158, SeekOrigin.Begin);
			int dstart = obr.ReadInt32();
			orig.Seek(0x10, SeekOrigin.Begin);
			int cstart = obr.ReadInt32();	
			int cend = (int) orig.Length;
			// The patch starts with four int32 chunk lengths, so chunk data begins at 0x10. With
			// lengths 20, 0, 8 and 12, the chunks are [0x10,0x24), an empty one, [0x24,0x2C) and
			// [0x2C,0x38).
			int sstart = 0x10;
			int send = sstart + pbr.ReadInt32();
			int gstart = send + pbr.ReadInt32();
			int gend = gstart + pbr.ReadInt32();
			int fend = gend + pbr.ReadInt32();
			pb.Maximum = fend;
			// Each patched section is appended to the output in turn, so section sizes may change
			// without shifting the others.
			applyppf(ref obr, ref pbr, ref pbw, tstart, tend, sstart, send);
			pb.Value = send;
			applyppf(ref obr, ref pbr, ref pbw, tend, dstart, send, gstart);
			pb.Value = gstart;
			applyppf(ref obr, ref pbr, ref pbw, dstart, cstart, gstart, gend);
			pb.Value = gend;
			applyppf(ref obr, ref pbr, ref pbw, cstart, cend, gend, fend);
			pb.Value = fend;
			orig.Close();
			final.Close();
			taltano.Close();

			File.Delete(origFile + ".sppf.tmp");
		}
		/// <summary>
		/// Applies one chunk to one section. Each record is an int32 offset, an int32 length and
		/// that many bytes. A length of -1 cuts the section at the offset.
		/// </summary>
		private void applyppf(ref BinaryReader obr, ref BinaryReader pbr, ref BinaryWriter pbw, int ostart, int oend, int pstart, int pend) {
			int olength = oend - ostart, plength = pend - pstart;
			byte[] x = new byte[olength];
			obr.BaseStream.Seek(ostart, SeekOrigin.Begin);
			x = obr.ReadBytes(olength);
			MemoryStream ms = new MemoryStream();
			BinaryWriter MSBW = new BinaryWriter(ms);
			MSBW.Write(x);
			// An empty chunk leaves the section unchanged.
			if (plength == 0) {
				ms.WriteTo(pbw.BaseStream);
			} else {
				x = new byte[plength];
				pbr.BaseStream.Seek(pstart, SeekOrigin.Begin);
				x = pbr.ReadBytes(plength);
				MemoryStream msp = new MemoryStream(x);
				BinaryReader ppfbr = new BinaryReader(msp);
				int pos = 0, diffl;
				// pos counts chunk bytes consumed, so the loop stops exactly at the end of the
				// chunk.
				while (pos < plength) {
					int offset = ppfbr.ReadInt32();
					// Seeking past the end and writing there grows the section. Create uses this
					// to append bytes.
					ms.Seek(offset, SeekOrigin.Begin);
					diffl = ppfbr.ReadInt32();
					pos += 8;
					if (diffl == -1) {
						ms.SetLength(ms.Position);
						break;
					}
					x = new byte[diffl];
					x = ppfbr.ReadBytes(diffl);
					MSBW.Write(x);
					pos += diffl;
				}
				ms.WriteTo(pbw.BaseStream);
			}
		}
		public void Create(String origFile, String modFile, String sppfFile, ProgressBar pb) {
			FileStream orig = new FileStream(origFile, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite);
			FileStream mod = new FileStream(modFile, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite);
			FileStream final = new FileStream(sppfFile, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite);
			BinaryReader obr = new BinaryReader(orig);
			BinaryReader pbr = new BinaryReader(mod);
			BinaryWriter pbw = new BinaryWriter(final);
			pb.Value = 0;
			int tstart = 0, mtstart = 0, tend, mtend;
			orig.Seek(0x160, SeekOrigin.Begin);
			mod.Seek(0x160, SeekOrigin.Begin);
			tend = obr.ReadInt32();
			mtend = pbr.ReadInt32();
			orig.Seek(0x158, SeekOrigin.Begin);
			mod.Seek(0x158, SeekOrigin.Begin);
			int dstart = obr.ReadInt32();
			int mdstart = pbr.ReadInt32();
			orig.Seek(0x10, SeekOrigin.Begin);
			mod.Seek(0x10, SeekOrigin.Begin);
			int cstart = obr.ReadInt32();
			int mcstart = pbr.ReadInt32();			
			int cend = (int) orig.Length;
			int mcend = (int) mod.Length;
			pb.Maximum = mcend;

			// These zeros reserve the four-length header. Each slot is filled in once its chunk
			// size is known.
			pbw.Write((int) 0);
			pbw.Write((int) 0);
			pbw.Write((int) 0);
			pbw.Write((int) 0);
			int pos = makeppf(ref obr, ref pbr, ref pbw, tstart, tend, mtstart, mtend);
			pbw.Seek(0, SeekOrigin.Begin);
			pbw.Write(pos);
			pbw.Seek(0, SeekOrigin.End);
			pb.Value = mtend;
			pos = makeppf(ref obr, ref pbr, ref pbw, tend, dstart, mtend, mdstart);
			pbw.Seek(0x04, SeekOrigin.Begin);
			pbw.Write(pos);
			pbw.Seek(0, SeekOrigin.End);
			pb.Value = mdstart;
			pos = makeppf(ref obr, ref pbr, ref pbw, dstart, cstart, mdstart, mcstart);		
			pbw.Seek(0x08, SeekOrigin.Begin);
			pbw.Write(pos);
			pbw.Seek(0, SeekOrigin.End);
			pb.Value = mcstart;
			pos = makeppf(ref obr, ref pbr, ref pbw, cstart, cend, mcstart, mcend);
			pbw.Seek(0x0C, SeekOrigin.Begin);
			pbw.Write(pos);
			pbw.Seek(0, SeekOrigin.End);
			pb.Value = mcend;

			orig.Close();
			mod.Close();
			final.Close();
		}
		/// <summary>
		/// Writes one section's records to pbw and returns their byte count.
		/// </summary>
		private int makeppf(ref BinaryReader obr, ref BinaryReader pbr, ref BinaryWriter pbw, int ostart, int oend, int pstart, int pend) {
			int olength = oend - ostart, plength = pend - pstart;
			byte[] x = new byte[olength];
			obr.BaseStream.Seek(ostart, SeekOrigin.Begin);
			x = obr.ReadBytes(olength);
			MemoryStream ms = new MemoryStream(x);
			BinaryReader MSBR = new BinaryReader(ms);
			x = new byte[plength];
			pbr.BaseStream.Seek(pstart, SeekOrigin.Begin);
			x = pbr.ReadBytes(plength);
			MemoryStream mp = new MemoryStream(x);
			BinaryReader MPBR = new BinaryReader(mp);
			MemoryStream mo = new MemoryStream();
			BinaryWriter MOBW = new BinaryWriter(mo);
			int loc = 0, total = 0, cur = 0;
			int minlength = olength > plength ? plength : olength;
			while (cur < minlength) {
				byte b1 = MSBR.ReadByte();
				byte b2 = MPBR.ReadByte();
				if (b1 == b2 && total > 0) {
					bool continues = false;
					// A single equal byte followed by more differences is folded into the current
					// run. This saves the 8-byte header a new record would cost. For example,
					// differences at 10 and 12 with a match at 11 give one record of length 3.
					if (cur < minlength - 4) {
						int d1 = MSBR.ReadInt32();
						int d2 = MPBR.ReadInt32();
						// Rewinds both readers so the lookahead bytes are compared again on later
						// iterations.
						ms.Seek(-4, SeekOrigin.Current);
						mp.Seek(-4, SeekOrigin.Current);
						if (d1 != d2) {
							MOBW.Write(b2);
							total++;
							continues = true;
						}
					}
					if (!continues) {
						mo.Seek(loc, SeekOrigin.Begin);
						MOBW.Write(total);
						mo.Seek(0, SeekOrigin.End);
						total = 0;
					}
				} else {
					if (b1 != b2) {
						if (total == 0) {
							// The offset is written twice. The second copy is a placeholder at loc
							// that is overwritten with the run length when the run closes.
							MOBW.Write(cur);
							loc = (int) mo.Position;
							MOBW.Write(cur);
							MOBW.Write(b2);
							total = 1;
						} else {
							MOBW.Write(b2);
							total++;
						}
					}
				}
				cur++;
			}
			// Closes a run that is still open at the end of the shared length.
			if (total > 0) {
				mo.Seek(loc, SeekOrigin.Begin);
				MOBW.Write(total);
				mo.Seek(0, SeekOrigin.End);
				total = 0;
			}
			// Extra bytes in the modified section become one record at offset olength. A shorter
			// section gets a -1 record to truncate it.
			if (plength > minlength) {
				MOBW.Write(olength);
				MOBW.Write(plength - olength);
				x = new byte[plength - olength];
				x = MPBR.ReadBytes(plength - olength);
				MOBW.Write(x);
			} else if (olength > minlength) {
				MOBW.Write(plength);
				MOBW.Write(-1);
			}
			mo.WriteTo(pbw.BaseStream);
			return (int) mo.Length;
		}
	}
}
