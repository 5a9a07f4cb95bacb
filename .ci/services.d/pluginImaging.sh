# pluginPDFtools and pluginImaging tests: no server, but Debian programs the stand-ins run: ghostscript (PDF pages to
# pictures), tesseract-ocr with English data (OCR), wkhtmltopdf (HTML to PDF), fontconfig and DejaVu fonts (PDF text).
need=()
command -v gs >/dev/null || need+=(ghostscript)
command -v tesseract >/dev/null || need+=(tesseract-ocr)
[ -f /usr/share/tesseract-ocr/5/tessdata/eng.traineddata ] || need+=(tesseract-ocr-eng)
command -v wkhtmltopdf >/dev/null || need+=(wkhtmltopdf)
command -v fc-match >/dev/null || need+=(fontconfig)
[ -d /usr/share/fonts/truetype/dejavu ] || need+=(fonts-dejavu-core)
if [ ${#need[@]} -gt 0 ]; then
  for i in 1 2 3 4 5 6; do
    apt-get install -y -qq "${need[@]}" >/dev/null 2>&1 && break
    apt-get update -qq >/dev/null 2>&1; sleep 10
  done
fi
