// Stand-in for the zlib.net API the library imports (ZOutputStream, zlibConst), handing the
// zlib format work on to SharpZipLib. As in zlib.net, a stream made with a compression level
// deflates what is written into it; one made without a level inflates what is written into it.
using System;
using System.IO;
using ICSharpCode.SharpZipLib.Zip.Compression;
using ICSharpCode.SharpZipLib.Zip.Compression.Streams;

namespace zlib
{
    public static class zlibConst
    {
        public const int Z_DEFAULT_COMPRESSION = -1;
    }

    public class ZOutputStream : Stream
    {
        readonly Stream output;
        readonly DeflaterOutputStream deflater;
        readonly MemoryStream compressed;
        bool finished;

        /// <summary>Inflates: zlib data written in comes out decompressed in output at finish.</summary>
        public ZOutputStream(Stream output)
        {
            this.output = output;
            compressed = new MemoryStream();
        }

        /// <summary>Deflates what is written into zlib data in output.</summary>
        public ZOutputStream(Stream output, int level)
        {
            this.output = output;
            deflater = new DeflaterOutputStream(output, new Deflater(level < 0 ? Deflater.DEFAULT_COMPRESSION : level)) { IsStreamOwner = false };
        }

        public override void Write(byte[] buffer, int offset, int count)
        {
            if (deflater != null) deflater.Write(buffer, offset, count);
            else compressed.Write(buffer, offset, count);
        }

        public void finish()
        {
            if (finished) return;
            finished = true;
            if (deflater != null) { deflater.Finish(); return; }
            compressed.Position = 0;
            using (var inflater = new InflaterInputStream(compressed) { IsStreamOwner = false })
                inflater.CopyTo(output);
        }

        public override void Close()
        {
            finish();
            output.Close();
            base.Close();
        }

        public override void Flush() { output.Flush(); }
        public override bool CanRead { get { return false; } }
        public override bool CanSeek { get { return false; } }
        public override bool CanWrite { get { return true; } }
        public override long Length { get { throw new NotSupportedException(); } }
        public override long Position { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }
        public override int Read(byte[] buffer, int offset, int count) { throw new NotSupportedException(); }
        public override long Seek(long offset, SeekOrigin origin) { throw new NotSupportedException(); }
        public override void SetLength(long value) { throw new NotSupportedException(); }
    }
}
